' Drives a serial-connected motor unit from a Windows Forms window. At load it finds the converter
' port in a management object collection by its Name property, opens it, asks for the unit's
' version with RVR, and then polls position and drive status on a timer. Replies arrive on the
' port's DataReceived thread, where one long-running reader splits them at null characters and
' hands each to a dispatcher; the dispatcher moves all control updates onto the UI thread with
' Invoke. Relative-move and stop buttons send text commands. Two-character result codes and event
' codes in the replies become messages through working tables, which are copied at load from the
' Japanese or English source tables. The unit array, the ThreadEnd flag and those tables are
' shared by the UI thread and the reader, and closing the form sets ThreadEnd before closing the
' port so the reader can stop.
Imports System.IO.Ports


Public Class MD5230D_AP_Sample_main

    ''' <summary>
    ''' Caption for the error and warning message boxes shown by this form's menu and unit-check
    ''' code.
    ''' </summary>
    Public Shared gApplicationNameShort As String = "MD5130D AP Sample C"

    Public Const Jpn_Language As String = "Jpn"

    Public Const Eng_Language As String = "Eng"

    ''' <summary>
    ''' Chooses at compile time which source tables Command_Response_ErrorMessageTable_Creation
    ''' copies into the working tables; any value other than Eng_Language selects the Japanese ones,
    ''' so the current setting gives Japanese messages.
    ''' </summary>
    Public Const Language As String = Jpn_Language


    '最大ユニット数
    Public Const UnitMax As Integer = 1                                             '(指定値: 1～1)


    ''' <summary>
    ''' Substring searched for in each port object's Name during InitializeForm; only ports whose
    ''' name contains it are assigned to units.
    ''' </summary>
    Public Const ComName As String = "NOVA electronics MD Series USB to RS232C Converter Virtual COM Port"


    '================================== SerialPort関連定数 ==================================

    'Serial通信
    Public Structure UnitStructure
        ''' <summary>
        ''' Id, Axis, Version and UnitName are filled from fixed positions of the RVR reply in
        ''' Dev1_AnalyzeReceivedCommand; an empty Id means no RVR reply has been parsed yet.
        ''' </summary>
        Public Id As String
        Public ComNo As String
        Public Version As String
        Public Axis As String
        Public UnitName As String
        Public SettingSpeede As String
        Public SpeedEditFlag As Boolean
        ''' <summary>
        ''' DriveStatusX and DriveStatusY mirror the last RDR flag for each axis; while True, key
        ''' input to that axis's text box and its start button are blocked.
        ''' </summary>
        Public DriveStatusX As Boolean
        Public DriveStatusY As Boolean
        Public MotorFreeActive As Boolean

        ''' <summary>
        ''' Set during port discovery and left Nothing for a unit with no matching device; the start
        ''' and stop buttons and FormClosing test for Nothing before using it.
        ''' </summary>
        Public gSerialPort As SerialPort
    End Structure
    ''' <summary>
    ''' Working table of command result codes searched by CMD_DriveStatusX_ErrorMSG and
    ''' CMD_DriveStatusY_ErrorMSG. It holds only empty entries until
    ''' Command_Response_ErrorMessageTable_Creation copies one language's entries into it at load.
    ''' </summary>
    Public gCMDRespTbl() As CMD_RespStructure
    Public gCMDRespTbl_Jap() As CMD_RespStructure
    Public gCMDRespTbl_Eng() As CMD_RespStructure
    ''' <summary>
    ''' Working table for the event codes carried by EEV messages, filled the same way and searched
    ''' by the two EventMSG methods, whose loops stop at the copied "FF" entry.
    ''' </summary>
    Public gEEVTbl() As CMD_RespStructure
    Public gEEVTbl_Jap() As CMD_RespStructure
    Public gEEVTbl_Eng() As CMD_RespStructure
    ''' <summary>
    ''' Cleared by both start buttons before each relative move.
    ''' </summary>
    Public gSLMT_Flag As Boolean
    ''' <summary>
    ''' Declared with upper bound UnitMax, so it has UnitMax + 1 elements; every loop here starts at
    ''' 1, leaving element 0 unused. With UnitMax = 1 only gUnit(1) ever holds a device.
    ''' </summary>
    Public gUnit(UnitMax) As UnitStructure
    ''' <summary>
    ''' Port objects returned at load; each item's Name is compared with ComName to pick the unit's
    ''' port.
    ''' </summary>
    Public gPrcSrc As Management.ManagementObjectCollection

    Public Const CmdXAxis As String = "X"
    Public Const CmdYAxis As String = "Y"


    ''' <summary>
    ''' Pairs a code as it appears in a reply with the message shown for it; a matched code whose
    ''' message is empty sets the status label to empty text.
    ''' </summary>
    Public Structure CMD_RespStructure
        Public RspNo As String
        Public ErrMsg As String

        Public Sub New(ByVal RspCode As String, ByVal Emsg As String)
            RspNo = RspCode
            ErrMsg = Emsg
        End Sub
    End Structure
    ''' <summary>
    ''' Stop request for the serial reader loop. The UI thread sets it at load and when closing; the
    ''' reader reads it every pass and resets it to False on each way out, so the next reader starts
    ''' without a pending stop.
    ''' </summary>
    Private _ThreadEnd As Boolean
    Public Property ThreadEnd() As Boolean
        Set(ByVal value As Boolean)
           Me._ThreadEnd = value
        End Set
        Get
            Return Me._ThreadEnd
        End Get
    End Property

    '書式変換定数
    Public Const FormattingConst As String = "#,0"

    Public Enum InSignalPos
        Zp = 15
        Home = 14
        Ecz = 13
        Eca = 12
        Ecb = 11
        In0 = 10
        In1 = 9
        Lmtp = 8
        Lmtm = 7
        Emg = 6
    End Enum

    '移動パルス数入力範囲
    Public Const CmdMovingPulseMinValue As Long = -2147483646
    ''' <summary>
    ''' Together with the minimum above, these bound CheckMovingPulseValue inclusively: 2147483646
    ''' passes and 2147483647 fails.
    ''' </summary>
    Public Const CmdMovingPulseMaxValue As Long = 2147483646

    'コマンド名
    Public Const CmdCommINC As String = "INC"
    ''' <summary>
    ''' Three-letter reply names matched against the first three characters of each reply in
    ''' Dev1_AnalyzeReceivedCommand.
    ''' </summary>
    Public Const CmdCommSST As String = "SST"
    Public Const CmdCommSLP As String = "SLP"
    Public Const CmdCommRLP As String = "RLP"
    Public Const CmdCommRDR As String = "RDR"
    Public Const CmdCommRVR As String = "RVR"

    ''' <summary>
    ''' Name of the event message whose code field EEV_DriveStatus looks up in gEEVTbl.
    ''' </summary>
    Public Const CmdCommEEV As String = "EEV"

    ''' <summary>
    ''' Prefixes to which the start buttons append the pulse count without separators, giving for
    ''' example "INC X 1200".
    ''' </summary>
    Public Const CmdMsgINCX As String = "INC X "
    Public Const CmdMsgINCY As String = "INC Y "
    ''' <summary>
    ''' One stop command for both axes, sent by Btn_Stop_SST_Screen_No1_Click.
    ''' </summary>
    Public Const CmdMsgSST As String = "SST X,Y"
    ''' <summary>
    ''' RLP and RDR are sent on every timer tick to poll position and drive status; RVR is sent
    ''' once, right after the port opens.
    ''' </summary>
    Public Const CmdMsgRLP As String = "RLP"
    Public Const CmdMsgRDR As String = "RDR"
    Public Const CmdMsgRVR As String = "RVR"

    '速度変更有効化コマンド種類
    Public Const CmdTypeABS As String = "37"                                    '絶対位置移動
    Public Const CmdTypeINC As String = "38"                                    '相対位置移動
    Public Const CmdTypeABA As String = "39"                                    '絶対位置直線補間移動
    Public Const CmdTypeICA As String = "40"                                    '相対位置直線補間移動
    Public Const CmdTypeCNT As String = "41"                                    '連続運転
    Public Const CmdTypeHOM As String = "44"                                    '原点出し動作

    ''' <summary>
    ''' Kept between clicks so that repeated menu clicks bring the open version window forward
    ''' instead of opening another.
    ''' </summary>
    Private mFrmVersion As MD5130D_Version_Information

#Region "コンストラクタ・メイン処理"

    '----------------------------------------------------------------------------------------
    '機能　：コンストラクター
    '
    '返り値：無し
    '
    Public Sub New()
        MyBase.New()
        Me._ThreadEnd = False

        'この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' Sized to 51 entries so the copy at load, which writes up to and including the "FF"
        ' entry, has room for either source table; the entries stay empty until then.
        ReDim gCMDRespTbl(50)

        ' Lookups scan these entries in order and stop at "FF", so a code listed after "FF" is
        ' never found; the empty entry after "FF" is never copied into the working table.
        gCMDRespTbl_Jap = New CMD_RespStructure() {New CMD_RespStructure("00", ""), _
                                                  New CMD_RespStructure("01", "コマンドの実行に失敗しました。"), _
                                                  New CMD_RespStructure("02", "プログラム停止中です。"), _
                                                  New CMD_RespStructure("03", "動作要求拒否です。"), _
                                                  New CMD_RespStructure("04", "モータ回転中です。"), _
                                                  New CMD_RespStructure("05", "モータ停止待ちです。"), _
                                                  New CMD_RespStructure("06", "コマンドパラメータエラーです。"), _
                                                  New CMD_RespStructure("07", "モータ停止中です。"), _
                                                  New CMD_RespStructure("08", "プログラム実行中です。"), _
                                                  New CMD_RespStructure("09", "未定義コマンドエラーです。"), _
                                                  New CMD_RespStructure("0A", "EEPROM書込み失敗です。"), _
                                                  New CMD_RespStructure("0B", "EEPROM読込み失敗です。"), _
                                                  New CMD_RespStructure("0C", "登録該当プログラム無しです。"), _
                                                  New CMD_RespStructure("0D", "ACK応答無しです。"), _
                                                  New CMD_RespStructure("0E", "S字加減速モータ回転中でのスピード設定は出来ません。"), _
                                                  New CMD_RespStructure("0F", "モータ励磁オフです。"), _
                                                  New CMD_RespStructure("50", "脱調エラー発生中です。"), _
                                                  New CMD_RespStructure("51", "STOP信号入力中です。"), _
                                                  New CMD_RespStructure("52", "STOP信号入力中です。"), _
                                                  New CMD_RespStructure("53", "補間ドライブでのスピード設定によるドライブモードが定速モードではありません。"), _
                                                  New CMD_RespStructure("54", "補間ドライブでのスピード設定によるドライブスピードがオーバーしています。"), _
                                                  New CMD_RespStructure("55", "直線補間ドライブでのドライブモードは、Ｓ字モードの使用はできません。"), _
                                                  New CMD_RespStructure("FF", ""), _
                                                  New CMD_RespStructure("", "")}

        ' Carries the same codes in the same order as gCMDRespTbl_Jap; only the texts differ, so
        ' switching Language changes wording but not which codes are recognised.
        gCMDRespTbl_Eng = New CMD_RespStructure() {New CMD_RespStructure("00", ""), _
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
                                                  New CMD_RespStructure("52", "Under stop signal input."), _
                                                  New CMD_RespStructure("53", "Select Constant speed in interpolation driving."), _
                                                  New CMD_RespStructure("54", "Set driving speed up to 500Kpps."), _
                                                  New CMD_RespStructure("55", "S-curve acc./dec. cannot be selected in linear interpolation driving."), _
                                                  New CMD_RespStructure("FF", ""), _
                                                  New CMD_RespStructure("", "")}

        ' Same 51-entry sizing for the event table; each source event table has 39 entries, the
        ' last being "FF".
        ReDim gEEVTbl(50)

        ' "FF" ends the table and must sit at the same index as in gEEVTbl_Eng.
        gEEVTbl_Jap = New CMD_RespStructure() {New CMD_RespStructure("10", "脱調エラー発生"), _
                                                New CMD_RespStructure("11", "指定位置通過待ち[WTP]中にモータ停止が発生又は、既にモータ停止状態"), _
                                                New CMD_RespStructure("12", "位置条件ジャンプ[PJP]でモータ停止中に本コマンドを実行した。"), _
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
                                                New CMD_RespStructure("1F", "プログラム実行ができません。"), _
                                                New CMD_RespStructure("20", "＋方向ソフトウェアリミット発生"), _
                                                New CMD_RespStructure("21", "－方向ソフトウェアリミット発生"), _
                                                New CMD_RespStructure("22", "＋方向ハードウェアリミット発生"), _
                                                New CMD_RespStructure("23", "－方向ハードウェアリミット発生"), _
                                                New CMD_RespStructure("24", ""), _
                                                New CMD_RespStructure("25", "EMG 緊急停止警報"), _
                                                New CMD_RespStructure("26", "自動原点出し実行時異常"), _
                                                New CMD_RespStructure("27", "モータが励磁オフしています。"), _
                                                New CMD_RespStructure("28", ""), _
                                                New CMD_RespStructure("29", "連続補間データ書込みエラーが発生しました。"), _
                                                New CMD_RespStructure("2A", "連続補間エラーが発生しました。"), _
                                                New CMD_RespStructure("2B", "STOP信号によるモータ励磁オフが発生しました。"), _
                                                New CMD_RespStructure("30", "無応答タイムアウト"), _
                                                New CMD_RespStructure("31", "プログラムによる、Ｓ字加減速モータ回転中でのSPDコマンドは実行できません。"), _
                                                New CMD_RespStructure("32", "指定位置通過待ち[WTP]で通過位置を既に通過してしまっている。"), _
                                                New CMD_RespStructure("33", ""), _
                                                New CMD_RespStructure("34", ""), _
                                                New CMD_RespStructure("35", "STOP信号によりモータ回転停止が発生しました。"), _
                                                New CMD_RespStructure("43", "補間ドライブでのスピード設定によるドライブモードが定速モードではありません。"), _
                                                New CMD_RespStructure("44", "補間ドライブでのスピード設定によるドライブスピードがオーバーしています。"), _
                                                New CMD_RespStructure("45", "連続補間ドライブでの補間ドライブコマンドの書込みが可能になりました。"), _
                                                New CMD_RespStructure("46", "直線補間ドライブでのドライブモードは、Ｓ字モードの使用はできません。"), _
                                                New CMD_RespStructure("FF", "")}

        ' The event codes skip ranges (2C to 2F and 36 to 42 are absent), so a code outside the
        ' list leaves the status label's text unchanged.
        gEEVTbl_Eng = New CMD_RespStructure() {New CMD_RespStructure("10", "Step out error. Click [Reset]."), _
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
                                                New CMD_RespStructure("29", "Interpolation error."), _
                                                New CMD_RespStructure("2A", "Interpolation error."), _
                                                New CMD_RespStructure("2B", "Motor excitation off by STOP signal."), _
                                                New CMD_RespStructure("30", "Timeout error."), _
                                                New CMD_RespStructure("31", "SPD command disable while programmed S-curve acceleration and deceleration."), _
                                                New CMD_RespStructure("32", "Passed through position before ""WTP"" execution."), _
                                                New CMD_RespStructure("33", ""), _
                                                New CMD_RespStructure("34", ""), _
                                                New CMD_RespStructure("35", "Stepper stop by STOP signal."), _
                                                New CMD_RespStructure("43", "Select Constant speed in interpolation driving."), _
                                                New CMD_RespStructure("44", "Set driving speed up to 500Kpps."), _
                                                New CMD_RespStructure("45", "Interpolation driving."), _
                                                New CMD_RespStructure("46", "S-curve acc./dec. cannot be selected in linear interpolation driving."), _
                                                New CMD_RespStructure("FF", "")}

    End Sub

    '----------------------------------------------------------------------------------------
    '機能　：MD5230D_AP_Sample_main_Load：当プロジェクトの起動時に呼ばれる関数
    '
    '書式　：Private Sub MD5230D_AP_Sample_main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    '
    '返り値：無し
    '
    '備考　：
    '
    Private Sub MD5230D_AP_Sample_main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs after the constructor has built the source tables, which InitializeForm copies as
        ' its first step.
        InitializeForm()
    End Sub


    '----------------------------------------------------------------------------------------
    '機能　：MD5230D_AP_Sample_main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing② ―①の後に処理
    '
    '書式　：Private Sub MD5230D_AP_Sample_main_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    '
    '返り値：無し
    '
    '備考　：シリアルポートのクローズ
    '
    Private Sub MD5230D_AP_Sample_main_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim UnitTblNo As Integer = 0
        Try
            ' Polling is switched off first so no further RLP or RDR writes go to the port that is
            ' about to close.
            Timer_Screen_No_1.Enabled = False
            ' Asks the reader loop to exit; the sleep between the two DoEvents calls gives the
            ' reader thread time to see the flag before Close. If it misses the flag, the closed
            ' port makes its IsOpen test end the loop.
            Me.ThreadEnd = True
            Application.DoEvents()
            System.Threading.Thread.Sleep(100)
            Application.DoEvents()

            ' Units that got no port during discovery have no SerialPort and are skipped.
            For UnitTblNo = 1 To UnitMax
                If gUnit(UnitTblNo).gSerialPort Is Nothing Then Continue For
                gUnit(UnitTblNo).gSerialPort.Close()
            Next
        Catch ex As Exception
            ' Errors while closing are only logged; the close is never cancelled here.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    '----------------------------------------------------------------------------------------
    '機能　：MD5230D_AP_Sample_main_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed　③ ―②の後に処理
    '
    '書式　：Private Sub MD5230D_AP_Sample_main_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    '
    '返り値：無し
    '
    '備考　：アプリケーションの終了
    '
    Private Sub MD5230D_AP_Sample_main_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Ends the application's message loop once the main window has closed.
        Application.Exit()
    End Sub

#End Region

#Region "フォーム関連処理"

    '------------------------------------------------------------------------
    '機能　：フォームの初期化
    '
    '書式　：Private Sub InitializeForm()
    '
    '返り値：無し
    '
    '備考　：
    '
    Private Sub InitializeForm()

        ' The order here matters: working tables first, then unit reset, then port discovery, then
        ' opening and polling, so that any reply that arrives finds filled tables and a unit with
        ' a ComNo.
        Dim COMText As String
        Dim MD5230D_Driver As New MD5130D_ComPort
        Dim UnitTblNo As Integer = 0

        Dim Obj As Management.ManagementObject
        Dim DeviceName As String

        COMText = ""

        Try
            ' Must run before any reply arrives: an unfilled working table has no "FF" entry, so a
            ' lookup loop would run past its last entry.
            Command_Response_ErrorMessageTable_Creation()

            ' Clears the fields that later steps test for empty text; ComNo in particular decides
            ' below which units get opened.
            For UnitTblNo = 1 To UnitMax
                Me.gUnit(UnitTblNo).Id = ""
                Me.gUnit(UnitTblNo).UnitName = ""
                Me.gUnit(UnitTblNo).ComNo = ""

                Me.gUnit(UnitTblNo).SpeedEditFlag = False
                Me.gUnit(UnitTblNo).MotorFreeActive = False
            Next

            ' Clears any stop request left over, so the reader started by the first DataReceived
            ' event keeps running.
            Me.ThreadEnd = False

            ''==============================================================
            ''パソコンにインストールされているシリアルポート名(パス)を配列で取得する(ハードウェアはPC接続時)
            ''COMポートを表示
            ''==============================================================
            Me.gPrcSrc = MD5130D_ComPort.GetComNames

            ' Matching ports fill units in order from 1, and the loop stops once UnitMax units
            ' have a port; with UnitMax = 1 only the first matching device is used and later ones
            ' are ignored.
            UnitTblNo = 1
            For Each Obj In Me.gPrcSrc
                DeviceName = Obj.Item("Name").ToString

                If DeviceName.IndexOf(ComName) > -1 Then
                    ' Drops the last character of the name, then keeps everything from the "COM"
                    ' found by a search that starts at a fixed offset. For a name ending in
                    ' "(COM3)" the result is "COM3", which becomes both ComNo and the SerialPort's
                    ' port name.
                    COMText = MD5130D_VbStrings.Mid(MD5130D_VbStrings.Mid(DeviceName, 1, DeviceName.Length - 1), DeviceName.IndexOf("COM", 68) + 1)

                    Me.gUnit(UnitTblNo).ComNo = COMText
                    Me.gUnit(UnitTblNo).gSerialPort = New SerialPort(COMText)
                    ' Only unit 1 gets the reader handler, matching the single polling timer and
                    ' the fixed index 1 used throughout the reply handlers.
                    If UnitTblNo = 1 Then AddHandler Me.gUnit(UnitTblNo).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1

                    UnitTblNo += 1
                    If UnitTblNo > UnitMax Then
                        Exit For
                    End If
                End If

            Next

            ' Each unit with a port is opened, asked for its version with RVR, and only then
            ' polled. The RVR reply is checked in DispUnitName, which stops the timer again if the
            ' unit's axis field is not "2".
            For UnitTblNo = 1 To UnitMax
                If Not Me.gUnit(UnitTblNo).ComNo = "" Then
                    If MD5230D_Driver.ConnectOpen(Me.gUnit(UnitTblNo).gSerialPort, Me.gUnit(UnitTblNo).ComNo) Then
                        Console.WriteLine("ConnectOpen 成功::" & Me.gUnit(UnitTblNo).ComNo)

                        MD5230D_Driver.SendCommand(Me.gUnit(UnitTblNo).gSerialPort, MD5230D_AP_Sample_main.CmdMsgRVR)

                        Timer_Start(UnitTblNo)
                    Else
                        ' A port that fails to open gets no timer, so that unit is never polled;
                        ' the failure only goes to the console.
                        Console.WriteLine("ConnectOpen 失敗::" & Me.gUnit(UnitTblNo).ComNo)
                    End If
                End If
            Next

        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Maps a unit number to its polling timer; only unit 1 has one, and any other number does
    ''' nothing.
    ''' </summary>
    Private Sub Timer_Start(ByVal UnitTbNo As Integer)

        Try

            Select Case UnitTbNo
                Case 1
                    Timer_Screen_No_1.Enabled = True
                Case Else
                    Exit Sub
            End Select

        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

#End Region

#Region "メニューバー関連処理"

    '----------------------------------------------------------------------------------------
    '機能　：アプリケーション終了
    '
    '書式　：Private Sub TS_MenuItem_File_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_MenuItem_File_Exit.Click
    '
    '返り値：無し
    '
    '備考　：Exit File→Exit
    '
    Private Sub TS_MenuItem_File_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_MenuItem_File_Exit.Click
        ' Goes through FormClosing and FormClosed, so the port is closed and the application ends
        ' the same way as with the window's close box.
        Me.Close()
    End Sub


    '----------------------------------------------------------------------------------------
    '機能　：Sample C Ver.情報表示画面
    '
    '書式　：Private Sub SampleA_TsmiVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SampleA_TsmiVersion.Click
    '
    '返り値：無し
    '
    '備考　：Help → Sample C 情報
    '
    Private Sub SampleA_TsmiVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SampleA_TsmiVersion.Click

        Try

            ' A new window is made when none exists yet or the last one was closed, because a
            ' closed modeless form is disposed; otherwise the open one gets focus.
            If (mFrmVersion Is Nothing) OrElse (mFrmVersion.IsDisposed = True) Then
                mFrmVersion = New MD5130D_Version_Information
                mFrmVersion.Show()
            Else
                mFrmVersion.Focus()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#Region "------------------------------------------------------  MD5230Dコマンド処理 ------------------------------------------------------"

    '************************************  Dev1 操作処理関数 ************************************
    Private Sub StartOnDataReceivedDev1(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)

        ' Raised on the thread that delivers the port's DataReceived event and turns into a
        ' long-running reader. It keeps that thread in a loop, reading null-terminated replies and
        ' passing each to Dev1_AnalyzeReceivedCommand, until the port closes, ThreadEnd is set or
        ' an exception occurs. handlerRemoved records whether this call detached the handler, so
        ' the catch blocks reattach only what this call removed.
        Dim UnitTblNo As Integer = 0
        Dim strMsg As String
        Dim Dev1Com As System.IO.Ports.SerialPort
        Dim NumBytes As Integer
        Dim handlerRemoved As Boolean = False

        Try
            Dev1Com = DirectCast(sender, System.IO.Ports.SerialPort)

            ' Finds the unit that owns the sending port; with UnitMax = 1, a port other than unit
            ' 1's ends the call at once, with the handler still attached.
            For UnitTblNo = 1 To UnitMax
                If Me.gUnit(UnitTblNo).ComNo = Dev1Com.PortName Then
                    Console.WriteLine("Dev1 DataReceived " & UnitTblNo.ToString & ":" & Me.gUnit(UnitTblNo).ComNo)
                    Me.ThreadEnd = False
                    Exit For
                ElseIf UnitTblNo = 1 Then
                    Console.WriteLine(" Dev1 Port COM該当無しエラー")
                    Me.ThreadEnd = False
                    Exit Sub
                End If
            Next

            ' Detached on the first DataReceived event. From then on this same call keeps reading
            ' in the loop below, so later events do not start a second reader. The handler is
            ' attached again only after an exception with the port still open.
            RemoveHandler Me.gUnit(UnitTblNo).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
            handlerRemoved = True

            While (True)

                ' Closing the port in FormClosing ends the loop here even if the ThreadEnd request
                ' was missed.
                If Not Me.gUnit(UnitTblNo).gSerialPort.IsOpen Then
                    Me.ThreadEnd = False
                    Exit Sub
                End If

                If Me.ThreadEnd Then
                    Me.ThreadEnd = False
                    Exit Sub
                End If

                ' With nothing buffered the loop sleeps 1 ms rather than spinning, and checks the
                ' two exit conditions again on the next pass.
                NumBytes = Dev1Com.BytesToRead()
                If NumBytes = 0 Then
                    System.Threading.Thread.Sleep(1)
                    Application.DoEvents()
                Else
                    ' Waits for a null character and returns the text before it, without the null;
                    ' several replies already in the buffer are handled one per pass. Any
                    ' exception from the read ends the loop in the catch blocks below.
                    strMsg = Dev1Com.ReadTo(vbNullChar)

                    Dev1_AnalyzeReceivedCommand(strMsg)
                End If
            End While
        Catch ex As System.UnauthorizedAccessException
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

            Me.ThreadEnd = False
            ' Reattaches only if this call had detached the handler and the port is still open, so
            ' a later DataReceived event can start a new reader.
            If handlerRemoved AndAlso Me.gUnit(UnitTblNo).gSerialPort.IsOpen Then AddHandler Me.gUnit(UnitTblNo).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
            Exit Sub
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)

            Me.ThreadEnd = False
            If handlerRemoved AndAlso Me.gUnit(UnitTblNo).gSerialPort.IsOpen Then AddHandler Me.gUnit(UnitTblNo).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Each tick sends RLP and then RDR on unit 1's port. The replies are not awaited here; they
    ''' arrive through the reader and update the position labels and drive lamps.
    ''' </summary>
    Private Sub Timer_Screen_No_1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Screen_No_1.Tick

        Dim MD5230D_Driver As New MD5130D_ComPort
        Dim UnitTblNo As Integer = 0

        Try
            UnitTblNo = 1
            MD5230D_Driver.SendCommand(Me.gUnit(UnitTblNo).gSerialPort, CmdMsgRLP)
            MD5230D_Driver.SendCommand(Me.gUnit(UnitTblNo).gSerialPort, CmdMsgRDR)

        Catch ex As System.UnauthorizedAccessException
            ' Any send failure switches polling off before reporting, so a lost port shows one
            ' message box instead of one per tick.
            Timer_Screen_No_1.Enabled = False
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As System.Exception
            Timer_Screen_No_1.Enabled = False
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    '********************************** CRLF受信から到着したコマンドを解析 **********************************
    Private Sub Dev1_AnalyzeReceivedCommand(ByVal Command As String)

        ' Dispatches on the first three characters of a reply. It runs on the reader thread, so
        ' every branch that touches controls goes through Invoke, which blocks the reader until
        ' the UI thread has run the handler; a reply with an unknown name is ignored.
        Dim UnitTblNo As Integer = 0
        Dim ResCmd As String

        Try
            UnitTblNo = 1
            ResCmd = MD5130D_VbStrings.Mid(Command, 1, 3)

            Select Case ResCmd
                Case "RVR"
                    ' Fixed-width RVR reply, counted from 0: two characters from index 4 are the
                    ' Id, index 7 the axis field, ten characters from index 9 the version, and
                    ' everything from index 20 the unit name. A shorter reply throws, which is
                    ' only logged, leaving the fields as they were.
                    Me.gUnit(UnitTblNo).Id = Command.Substring(4, 2)
                    Me.gUnit(UnitTblNo).Axis = Command.Substring(7, 1)
                    Me.gUnit(UnitTblNo).Version = Command.Substring(9, 10)
                    Me.gUnit(UnitTblNo).UnitName = Command.Substring(20)
                    Me.Invoke(New Delegate_Dev1DispUnitName(AddressOf DispUnitName))
                Case "RLP"
                    Me.Invoke(New Delegate_DispRLP(AddressOf RLP_ShowLogicalPosition), New Object() {Command})
                Case "RDR"
                    Me.Invoke(New Delegate_DispRDR(AddressOf RDR_DriveStatus), New Object() {Command})
                Case CmdCommINC
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf INC_DriveStatus), New Object() {Command})
                Case CmdCommSST
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf SST_DriveStatus), New Object() {Command})
                Case CmdCommEEV
                    Me.Invoke(New Delegate_CtrlCMD(AddressOf EEV_DriveStatus), New Object() {Command})
                Case Else
            End Select

        Catch ex As System.UnauthorizedAccessException
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub


    Private Delegate Sub Delegate_Dev1DispUnitName()
    ''' <summary>
    ''' Checks the unit once its RVR reply is parsed. An empty Id means nothing was parsed and
    ''' nothing happens. An axis field other than "2" stops polling, clears ComNo and Id, and shows
    ''' a warning. Otherwise the title label shows Id, name and port, for example "01:NAME (COM3)".
    ''' </summary>
    Private Sub DispUnitName()

        Dim UnitTblNo As Integer = 0

        Try
            UnitTblNo = 1
            If Not Me.gUnit(UnitTblNo).Id = "" Then
                If Not Me.gUnit(UnitTblNo).Axis = "2" Then
                    Timer_Screen_No_1.Enabled = False
                    Me.gUnit(UnitTblNo).ComNo = ""
                    Me.gUnit(UnitTblNo).Id = ""

                    MessageBox.Show("MD5230Dの装置が見つかりませんでした。" & vbCrLf & _
                                    "MD5230D以外のユニットをはずしてください。", gApplicationNameShort, _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)

                Else
                    Display_screen_No_1.Text = Me.gUnit(UnitTblNo).Id & ":" & Me.gUnit(UnitTblNo).UnitName & " (" & Me.gUnit(UnitTblNo).ComNo & ")"
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    Private Delegate Sub Delegate_DispRLP(ByVal Data As String)
    ''' <summary>
    ''' Parses replies such as "RLP X 1200,Y -300". The X value runs from two characters after "X"
    ''' up to the next comma ("1200"), and the Y value from two characters after "Y" to the end
    ''' ("-300"). Both are shown with "#,0", giving "1,200" and "-300". If either letter is missing,
    ''' both labels keep their old text; a non-numeric field throws and is only logged.
    ''' </summary>
    Private Sub RLP_ShowLogicalPosition(ByVal Data As String)

        Dim I_XPos As Long
        Dim I_YPos As Long
        Dim I_Xstr As Integer
        Dim I_Xend As Integer

        Try
            I_Xstr = Data.IndexOf(CmdXAxis, 0)
            I_Xend = Data.IndexOf(",", I_Xstr + 2)
            Dim I_Yfir As Integer = Data.IndexOf(CmdYAxis, 0)
            I_XPos = 0
            I_YPos = 0
            If Not I_Xstr = -1 And Not I_Yfir = -1 Then
                I_XPos = Long.Parse(Data.Substring(I_Xstr + 2, I_Xend - (I_Xstr + 2)))
                I_YPos = Long.Parse(Data.Substring(I_Yfir + 2))
                Lab_RLP_X.Text = I_XPos.ToString(FormattingConst)
                Lab_RLP_Y.Text = I_YPos.ToString(FormattingConst)
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Delegate Sub Delegate_DispRDR(ByVal Data As String)
    Private Delegate Sub Delegate_DispRDT(ByVal Data As String)
    Private Delegate Sub Delegate_DispRRP(ByVal Data As String)
    Private Delegate Sub Delegate_DispRSD(ByVal Data As String)
    Private Delegate Sub Delegate_DispSPG(ByVal Data As String)
    ''' <summary>
    ''' Reads fixed Mid positions of the reply, counted from 1: the letter X at 5 with its flag at
    ''' 7, and the letter Y at 21 with its flag at 23. Each axis is updated only when its letter
    ''' sits in place, so a reply laid out differently changes nothing.
    ''' </summary>
    Private Sub RDR_DriveStatus(ByVal Data As String)

        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = CmdXAxis Then
                Show_Screen_DriveStatusX(Data)
            End If

            If MD5130D_VbStrings.Mid(Data, 21, 1) = CmdYAxis Then
                Show_Screen_DriveStatusY(Data)
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' A flag of "1" marks the X axis as driving: it shows the red lamp and blocks Txt_INC_X key
    ''' input and the X start button. Any other character shows the gray lamp and allows them again.
    ''' </summary>
    Private Sub Show_Screen_DriveStatusX(ByVal Data As String)

        Try
            If MD5130D_VbStrings.Mid(Data, 7, 1) = "1" Then
                Me.gUnit(1).DriveStatusX = True
                Me.Lbl_DriveXRed.Visible = True
                Me.Lbl_DriveXGray.Visible = False
            Else
                Me.gUnit(1).DriveStatusX = False
                Me.Lbl_DriveXRed.Visible = False
                Me.Lbl_DriveXGray.Visible = True
            End If
        Catch ex As UnauthorizedAccessException
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the X version, but for the flag at position 23, the Y lamps, Txt_INC_Y and the Y
    ''' start button.
    ''' </summary>
    Private Sub Show_Screen_DriveStatusY(ByVal Data As String)

        Try
            If MD5130D_VbStrings.Mid(Data, 23, 1) = "1" Then
                Me.gUnit(1).DriveStatusY = True
                Me.Lbl_DriveYRed.Visible = True
                Me.Lbl_DriveYGray.Visible = False
            Else
                Me.gUnit(1).DriveStatusY = False
                Me.Lbl_DriveYRed.Visible = False
                Me.Lbl_DriveYGray.Visible = True
            End If

        Catch ex As UnauthorizedAccessException
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub


    '***************************  ジョグベース動作・サーボON/OFF制御コマンド戻り値チェック処理 *************************
    Private Delegate Sub Delegate_CtrlCMD(ByVal Data As String)
    ''' <summary>
    ''' Handles the INC reply for the axis whose letter is at Mid position 5. It re-enables that
    ''' axis's text box, which the start button disabled before sending, then takes the last two
    ''' characters as the result code. "00" leaves the status label empty, as the start button left
    ''' it; any other code is looked up in gCMDRespTbl, so "06" shows the parameter-error message.
    ''' </summary>
    Private Sub INC_DriveStatus(ByVal Data As String)
        Dim CheckCode As String

        Try

            If MD5130D_VbStrings.Mid(Data, 5, 1) = CmdXAxis Then
                Txt_INC_X.Enabled = True

                CheckCode = MD5130D_VbStrings.Right(Data, 2)
                If CheckCode = "00" Then
                    Exit Sub
                Else
                    'エラー
                    CMD_DriveStatusX_ErrorMSG(CheckCode)
                End If
            ElseIf MD5130D_VbStrings.Mid(Data, 5, 1) = CmdYAxis Then
                Txt_INC_Y.Enabled = True

                CheckCode = MD5130D_VbStrings.Right(Data, 2)
                If CheckCode = "00" Then
                    Exit Sub
                Else
                    'エラー
                    CMD_DriveStatusY_ErrorMSG(CheckCode)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try


    End Sub

    ''' <summary>
    ''' Same handling for the SST reply: the axis letter at position 5 picks the INC text box to
    ''' re-enable, and a code other than "00" is shown on that axis's status label.
    ''' </summary>
    Private Sub SST_DriveStatus(ByVal Data As String)
        Dim CheckCode As String

        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = CmdXAxis Then
                Txt_INC_X.Enabled = True

                CheckCode = MD5130D_VbStrings.Right(Data, 2)
                If CheckCode = "00" Then
                    Exit Sub
                Else
                    'エラー
                    CMD_DriveStatusX_ErrorMSG(CheckCode)
                End If
            ElseIf MD5130D_VbStrings.Mid(Data, 5, 1) = CmdYAxis Then
                Txt_INC_Y.Enabled = True

                CheckCode = MD5130D_VbStrings.Right(Data, 2)
                If CheckCode = "00" Then
                    Exit Sub
                Else
                    'エラー
                    CMD_DriveStatusY_ErrorMSG(CheckCode)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Takes the two-character event code at index 7 (counted from 0) and shows its message for
    ''' each axis whose letter appears anywhere in the reply. When both letters appear, both labels
    ''' get the same code's message.
    ''' </summary>
    Private Sub EEV_DriveStatus(ByVal Data As String)
        Dim ErranNo As String
        Dim xPos As Integer
        Dim yPos As Integer

        Try

            xPos = Data.IndexOf(CmdXAxis, 0)
            yPos = Data.IndexOf(CmdYAxis, 0)

            If Not xPos = -1 Then
                ErranNo = Data.Substring(7, 2) 'Error Number
                CMD_DriveStatusX_EventMSG(ErranNo)
            End If

            If Not yPos = -1 Then
                ErranNo = Data.Substring(7, 2) 'Error Number
                CMD_DriveStatusY_EventMSG(ErranNo)
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Linear search up to the "FF" entry. The first match sets the X label; a code missing from
    ''' the table leaves the label's text unchanged. The copied "FF" entry is what stops the loop,
    ''' so the table must be filled before any reply is handled.
    ''' </summary>
    Private Sub CMD_DriveStatusX_ErrorMSG(ByVal RepData As String)
        Dim MsgTblNo As Integer = 0
        While (gCMDRespTbl(MsgTblNo).RspNo <> "FF")
            If gCMDRespTbl(MsgTblNo).RspNo = RepData Then
                Me.Lab_UnitStatus_X.Text = gCMDRespTbl(MsgTblNo).ErrMsg
                Exit While
            End If
            MsgTblNo += 1
        End While
    End Sub

    ''' <summary>
    ''' Same search over gCMDRespTbl, writing to the Y status label.
    ''' </summary>
    Private Sub CMD_DriveStatusY_ErrorMSG(ByVal RepData As String)
        Dim MsgTblNo As Integer = 0
        While (gCMDRespTbl(MsgTblNo).RspNo <> "FF")
            If gCMDRespTbl(MsgTblNo).RspNo = RepData Then
                Me.Lab_UnitStatus_Y.Text = gCMDRespTbl(MsgTblNo).ErrMsg
                Exit While
            End If
            MsgTblNo += 1
        End While
    End Sub

    ''' <summary>
    ''' Same search over the event table, writing to the X status label.
    ''' </summary>
    Private Sub CMD_DriveStatusX_EventMSG(ByVal EEV_Code As String)
        Dim MsgTblNo As Integer = 0

        While (gEEVTbl(MsgTblNo).RspNo <> "FF")
            If gEEVTbl(MsgTblNo).RspNo = EEV_Code Then
                Me.Lab_UnitStatus_X.Text = gEEVTbl(MsgTblNo).ErrMsg
                Exit While
            End If
            MsgTblNo += 1
        End While
    End Sub

    ''' <summary>
    ''' Same event-table search, writing to the Y status label.
    ''' </summary>
    Private Sub CMD_DriveStatusY_EventMSG(ByVal EEV_Code As String)
        Dim MsgTblNo As Integer = 0

        While (gEEVTbl(MsgTblNo).RspNo <> "FF")
            If gEEVTbl(MsgTblNo).RspNo = EEV_Code Then
                Me.Lab_UnitStatus_Y.Text = gEEVTbl(MsgTblNo).ErrMsg
                Exit While
            End If
            MsgTblNo += 1
        End While
    End Sub

    '--------------------------------- 駆動パルス指定 テキストボックス ---------------------------------

    Private Sub Txt_INC_X_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt_INC_X.KeyDown
        ' Handles Ctrl+V with its own filter, Ctrl+C, Enter, and rules for the period and minus
        ' keys. Setting SuppressKeyPress on Ctrl+V stops the text box's own paste, so only
        ' filtered text reaches the box, and only when the clipboard holds text.
        Dim ClipText As String
        Dim ClipText_Idx As Integer
        Dim Idy As Long
        Dim ClipFil As String = ""


        Try
            If e.Control = True Then                                                '制御キーあり(Ctrl+キー)
                Select Case e.KeyCode
                    Case System.Windows.Forms.Keys.V                               '押下されているのがVキーなら
                        e.SuppressKeyPress = True
                        If Clipboard.ContainsText Then
                            ClipText = Clipboard.GetText()                           'クリップボードから文字列を取得
                            If Len(ClipText) = 0 Then Exit Sub
                            ClipFil = ""                                             '変数ClipFilを初期化
                            Idy = 0
                            ' Reduces pasted text to digits and a leading minus. Spaces and
                            ' characters matching none of the cases are dropped, while a later
                            ' minus, a period, a letter or a listed symbol replaces the whole
                            ' result with "0" and stops the scan. Examples: "1 200" gives "1200",
                            ' "-50" stays "-50", and "12.5", "5-3" and "1,200" all give "0", since
                            ' the comma falls in the "!" to "/" range.
                            For ClipText_Idx = 1 To ClipText.Length                  '1文字ずつClipText_Idに入れ取り出しを行う(String型のLengthは文字数を返す器)
                                Select Case Mid(ClipText, ClipText_Idx, 1)           'ClipTextの1文字目から文字抽出
                                    Case "0" To "9"                                  '文字列が0～9なら
                                        ClipFil += Mid(ClipText, ClipText_Idx, 1)    '抽出した文字をClipFilに追加
                                    Case "-"                                         '文字列が-なら
                                        If ClipText_Idx = 1 Then                     'ClipTextの1文字目なら
                                            ClipFil += Mid(ClipText, ClipText_Idx, 1)                          'また抽出した文字をClipFilに追加
                                        Else                                                                   'ClipTextの1文字目でなければ（ループ2回目以降）
                                            ClipFil = "0"                                                      'ClipFilを"0"にする
                                            Exit For
                                        End If
                                    Case "."                                         '文字列が.なら
                                        ClipFil = "0"                                'ClipFilを"0"にする
                                        Exit For
                                    Case " ", ""                                     '文字列が" "(スペース)or""(空)なら
                                    Case "A" To "Z", "a" To "z"                      '文字列がa～zもしくはA～Zなら
                                        ClipFil = "0"                                'ClipFilを"0"にする
                                        Exit For
                                    Case "!" To "/", ":" To "@", "[" To "`", "{" To "}"  '文字列が記号なら
                                        ClipFil = "0"                                'ClipFilを"0"にする
                                        Exit For
                                    Case Else

                                End Select
                            Next ClipText_Idx
                            If MD5130D_VbStrings.Right(ClipFil, 1) = "." Then ClipFil &= "0"            'ClipFil最終行に"."があった場合、末尾に"0"を追加
                            Txt_INC_X.Text = ClipFil                                 'Ver.0.30	'文字を整形したClipFilをテキストボックスに表示
                        End If
                    Case System.Windows.Forms.Keys.C                               '押下されているのがCキーなら
                        If Txt_INC_X.Text <> "" Then
                            Clipboard.SetText(Txt_INC_X.Text)                        'クリップボードにTxt_INC_Xの文字列を格納
                        End If
                    Case Else
                End Select
            Else
                ' Enter checks the range and then moves focus to the status label, which raises
                ' Validated and formats the value; an out-of-range value keeps focus in the box.
                ' Long.Parse throws on empty text or text with separators, and that exception is
                ' only logged.
                If e.KeyCode = Keys.Enter Then
                    If CheckMovingPulseValue(Long.Parse(Txt_INC_X.Text)) = False Then
                        Exit Sub
                    End If
                    Lab_UnitStatus_X.Focus()
                ElseIf e.KeyCode = Keys.Decimal Or e.KeyCode = Keys.OemPeriod Then   '入力された値がドット
                    e.SuppressKeyPress = True
                ElseIf e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.OemMinus Then   'Ver.0.30
                    If Not Txt_INC_X.Text.IndexOf("-") = -1 Then                   'Ver.0.30
                        e.SuppressKeyPress = True                                    'Ver.0.30
                    End If                                                           'Ver.0.30
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' While the X axis is driving, every character is rejected. Otherwise
    ''' CheckKeyPressSignDecimalPoint rejects anything but digits, backspace, period, minus and
    ''' Enter.
    ''' </summary>
    Private Sub Txt_INC_X_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_INC_X.KeyPress
        Dim UnitTblNo As Integer = 1
        If Me.gUnit(UnitTblNo).DriveStatusX = True Then
            e.Handled = True
        Else
            Try
                If CheckKeyPressSignDecimalPoint(e) = True Then
                    e.Handled = True
                End If
            Catch ex As Exception
                Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
                MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' When focus leaves, a valid in-range value is shown with separators, so "1200" becomes
    ''' "1,200". Empty, non-integer or out-of-range text is left as typed, and the start button
    ''' rejects it later.
    ''' </summary>
    Private Sub Txt_INC_X_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_INC_X.Validated
        If Txt_INC_X.Text = "" Then Exit Sub
        Dim outX As Long
        If Not Long.TryParse(Txt_INC_X.Text.Replace(",", ""), outX) Then Exit Sub
        If CheckMovingPulseValue(outX) = False Then
            Exit Sub
        End If
        SetTextBoxLostFocus(Txt_INC_X, FormattingConst)
    End Sub

    ''' <summary>
    ''' Removes separators when focus comes back, so the Enter key's Long.Parse and further editing
    ''' see plain digits.
    ''' </summary>
    Private Sub Txt_INC_X_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_INC_X.Enter
        SetTextBoxGotFocus(Txt_INC_X, FormattingConst)
    End Sub

    Private Sub Txt_INC_Y_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt_INC_Y.KeyDown
        ' Same paste filter, copy, Enter and key rules as Txt_INC_X_KeyDown, applied to Txt_INC_Y;
        ' on Enter, focus moves to the Y status label.
        Dim ClipText As String
        Dim ClipText_Idx As Integer
        Dim Idy As Long
        Dim ClipFil As String = ""


        Try
            If e.Control = True Then                                                '制御キーあり(Ctrl+キー)
                Select Case e.KeyCode
                    Case System.Windows.Forms.Keys.V                               '押下されているのがVキーなら
                        e.SuppressKeyPress = True
                        If Clipboard.ContainsText Then
                            ClipText = Clipboard.GetText()                           'クリップボードから文字列を取得
                            If Len(ClipText) = 0 Then Exit Sub
                            ClipFil = ""                                             '変数ClipFilを初期化
                            Idy = 0
                            ' Same reduction as for X: for example "-300" is kept, while "3O0"
                            ' with a letter O gives "0".
                            For ClipText_Idx = 1 To ClipText.Length                  '1文字ずつClipText_Idに入れ取り出しを行う(String型のLengthは文字数を返す器)
                                Select Case Mid(ClipText, ClipText_Idx, 1)           'ClipTextの1文字目から文字抽出
                                    Case "0" To "9"                                  '文字列が0～9なら
                                        ClipFil += Mid(ClipText, ClipText_Idx, 1)    '抽出した文字をClipFilに追加
                                    Case "-"                                         '文字列が-なら
                                        If ClipText_Idx = 1 Then                     'ClipTextの1文字目なら
                                            ClipFil += Mid(ClipText, ClipText_Idx, 1)                          'また抽出した文字をClipFilに追加
                                        Else                                                                   'ClipTextの1文字目でなければ（ループ2回目以降）
                                            ClipFil = "0"                                                      'ClipFilを"0"にする
                                            Exit For
                                        End If
                                    Case "."                                         '文字列が.なら
                                        ClipFil = "0"                                'ClipFilを"0"にする
                                        Exit For
                                    Case " ", ""                                     '文字列が" "(スペース)or""(空)なら
                                    Case "A" To "Z", "a" To "z"                      '文字列がa～zもしくはA～Zなら
                                        ClipFil = "0"                                'ClipFilを"0"にする
                                        Exit For
                                    Case "!" To "/", ":" To "@", "[" To "`", "{" To "}"  '文字列が記号なら
                                        ClipFil = "0"                                'ClipFilを"0"にする
                                        Exit For
                                    Case Else

                                End Select
                            Next ClipText_Idx
                            If MD5130D_VbStrings.Right(ClipFil, 1) = "." Then ClipFil &= "0"            'ClipFil最終行に"."があった場合、末尾に"0"を追加
                            Txt_INC_Y.Text = ClipFil                                 'Ver.0.30	'文字を整形したClipFilをテキストボックスに表示
                        End If
                    Case System.Windows.Forms.Keys.C                               '押下されているのがCキーなら
                        If Txt_INC_Y.Text <> "" Then
                            Clipboard.SetText(Txt_INC_Y.Text)                        'クリップボードにTxt_INC_Yの文字列を格納
                        End If
                    Case Else
                End Select
            Else
                ' As for X, an out-of-range value keeps focus in the box, and a parse failure is
                ' only logged.
                If e.KeyCode = Keys.Enter Then
                    If CheckMovingPulseValue(Long.Parse(Txt_INC_Y.Text)) = False Then
                        Exit Sub
                    End If
                    Lab_UnitStatus_Y.Focus()
                ElseIf e.KeyCode = Keys.Decimal Or e.KeyCode = Keys.OemPeriod Then   '入力された値がドット
                    e.SuppressKeyPress = True
                ElseIf e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.OemMinus Then   'Ver.0.30
                    If Not Txt_INC_Y.Text.IndexOf("-") = -1 Then                   'Ver.0.30
                        e.SuppressKeyPress = True                                    'Ver.0.30
                    End If                                                           'Ver.0.30
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Blocks all typing while the Y axis is driving, otherwise applies the same character filter
    ''' as the X box.
    ''' </summary>
    Private Sub Txt_INC_Y_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_INC_Y.KeyPress
        Dim UnitTblNo As Integer = 1
        If Me.gUnit(UnitTblNo).DriveStatusY = True Then
            e.Handled = True
        Else
            Try
                If CheckKeyPressSignDecimalPoint(e) = True Then
                    e.Handled = True
                End If
            Catch ex As Exception
                Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
                MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same formatting on leaving as Txt_INC_X_Validated, for the Y box: "-3000" becomes "-3,000".
    ''' </summary>
    Private Sub Txt_INC_Y_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_INC_Y.Validated
        If Txt_INC_Y.Text = "" Then Exit Sub
        Dim outY As Long
        If Not Long.TryParse(Txt_INC_Y.Text.Replace(",", ""), outY) Then Exit Sub
        If CheckMovingPulseValue(outY) = False Then
            Exit Sub
        End If
        SetTextBoxLostFocus(Txt_INC_Y, FormattingConst)
    End Sub

    ''' <summary>
    ''' Strips separators when focus comes back, as for the X box.
    ''' </summary>
    Private Sub Txt_INC_Y_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_INC_Y.Enter
        SetTextBoxGotFocus(Txt_INC_Y, FormattingConst)
    End Sub


    '--------------------------------- 駆動開始・停止ボタン ---------------------------------
    Private Sub Btn_Start_INC_X_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Start_INC_X.Click
        ' The guards run in order: the status label is cleared first, then nothing is sent while
        ' the axis drives, when the text is empty, or without an open port. Text that is not an
        ' integer or is out of range selects the whole box for correction instead of sending.
        Dim MD5230D_Driver As New MD5130D_ComPort
        Dim UnitTblNo As Integer = 1
        Dim SendCommand As String

        Lab_UnitStatus_X.Text = ""
        gSLMT_Flag = False

        If Me.gUnit(UnitTblNo).DriveStatusX = True Then Exit Sub

        If Txt_INC_X.Text = "" Then
            Exit Sub
        End If

        If Me.gUnit(UnitTblNo).gSerialPort Is Nothing Then Exit Sub
        If Not Me.gUnit(UnitTblNo).gSerialPort.IsOpen Then Exit Sub

        Dim outX As Long
        If Not Long.TryParse(Txt_INC_X.Text.Replace(",", ""), outX) OrElse CheckMovingPulseValue(outX) = False Then
            Txt_INC_X.Focus()
            Txt_INC_X.SelectionStart = 0
            Txt_INC_X.SelectionLength = Txt_INC_X.TextLength
            Exit Sub
        End If

        Try
            ' The box stays disabled until INC_DriveStatus or SST_DriveStatus handles a reply for
            ' this axis, so no second move can be typed in the meantime.
            Txt_INC_X.Enabled = False

            ' Separators are removed before sending, so a box showing "1,200" sends "INC X 1200".
            SendCommand = CmdMsgINCX & Txt_INC_X.Text.Replace(",", "")

            MD5230D_Driver.SendCommand(Me.gUnit(UnitTblNo).gSerialPort, SendCommand)

        Catch ex As System.UnauthorizedAccessException
            ' An access error on the port also stops polling; other errors are only logged.
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & _
                            Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub Btn_Start_INC_Y_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Start_INC_Y.Click
        ' Same sequence as the X start button, using the Y drive flag, Txt_INC_Y and the "INC Y "
        ' prefix, so "-3,000" is sent as "INC Y -3000".
        Dim MD5230D_Driver As New MD5130D_ComPort
        Dim UnitTblNo As Integer = 1
        Dim SendCommand As String

        Lab_UnitStatus_Y.Text = ""
        gSLMT_Flag = False

        If Me.gUnit(UnitTblNo).DriveStatusY = True Then Exit Sub

        If Txt_INC_Y.Text = "" Then
            Exit Sub
        End If

        If Me.gUnit(UnitTblNo).gSerialPort Is Nothing Then Exit Sub
        If Not Me.gUnit(UnitTblNo).gSerialPort.IsOpen Then Exit Sub

        Dim outY As Long
        If Not Long.TryParse(Txt_INC_Y.Text.Replace(",", ""), outY) OrElse CheckMovingPulseValue(outY) = False Then
            Txt_INC_Y.Focus()
            Txt_INC_Y.SelectionStart = 0
            Txt_INC_Y.SelectionLength = Txt_INC_Y.TextLength
            Exit Sub
        End If

        Try
            ' Re-enabled when the matching INC or SST reply for the Y axis is handled.
            Txt_INC_Y.Enabled = False

            SendCommand = CmdMsgINCY & Txt_INC_Y.Text.Replace(",", "")
            MD5230D_Driver.SendCommand(Me.gUnit(UnitTblNo).gSerialPort, SendCommand)

        Catch ex As System.UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & _
                            Me.GetType().Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Sends one stop for both axes whatever the drive state; the only guard is an open port. The
    ''' reply goes through SST_DriveStatus.
    ''' </summary>
    Private Sub Btn_Stop_SST_Screen_No1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Stop_SST_Screen_No1.Click
        Dim MD5230D_Driver As New MD5130D_ComPort
        Dim UnitTblNo As Integer = 1

        If Me.gUnit(UnitTblNo).gSerialPort Is Nothing Then Exit Sub
        If Not Me.gUnit(UnitTblNo).gSerialPort.IsOpen Then Exit Sub

        Try

            MD5230D_Driver.SendCommand(Me.gUnit(UnitTblNo).gSerialPort, CmdMsgSST)
            ' SpeedEditFlag is cleared right after the send, without waiting for the reply.
            Me.gUnit(UnitTblNo).SpeedEditFlag = False

        Catch ex As System.UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & _
                            Me.GetType().Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

#End Region


#Region "EEV・RER code to Error Message"

    '----------------------------------------------------------------------------------------
    '機能　：Command response protocol table creation
    '
    '書式　：Public Sub Command_Response_ErrorMessageTable_Creation()
    '
    '返り値：無し
    '
    '備考　：
    '
    Public Sub Command_Response_ErrorMessageTable_Creation()
        ' Copies entries one by one until the "FF" entry, then copies that entry too, so each
        ' working table ends with the "FF" marker the lookup loops stop at. Running it again
        ' overwrites the same leading entries, and entries past "FF" stay empty.
        Dim TblNo As Integer

        If Language = Eng_Language Then

            TblNo = 0
            ' For the command table this copies 22 entries before the loop ends, then writes "FF"
            ' at index 22, well inside the 51 entries made in the constructor.
            While (Not gCMDRespTbl_Eng(TblNo).RspNo = "FF")
                gCMDRespTbl(TblNo).RspNo = gCMDRespTbl_Eng(TblNo).RspNo
                gCMDRespTbl(TblNo).ErrMsg = gCMDRespTbl_Eng(TblNo).ErrMsg
                TblNo += 1
            End While
            gCMDRespTbl(TblNo).RspNo = gCMDRespTbl_Eng(TblNo).RspNo
            gCMDRespTbl(TblNo).ErrMsg = gCMDRespTbl_Eng(TblNo).ErrMsg

            TblNo = 0
            ' For the event table, "FF" lands at index 38 after 38 entries are copied.
            While (Not gEEVTbl_Eng(TblNo).RspNo = "FF")
                gEEVTbl(TblNo).RspNo = gEEVTbl_Eng(TblNo).RspNo
                gEEVTbl(TblNo).ErrMsg = gEEVTbl_Eng(TblNo).ErrMsg
                TblNo += 1
            End While
            gEEVTbl(TblNo).RspNo = gEEVTbl_Eng(TblNo).RspNo
            gEEVTbl(TblNo).ErrMsg = gEEVTbl_Eng(TblNo).ErrMsg


        Else  '==========　Language 設定以外 =============

            TblNo = 0
            ' The Japanese command table has the same layout, so "FF" again ends up at index 22.
            While (Not gCMDRespTbl_Jap(TblNo).RspNo = "FF")
                gCMDRespTbl(TblNo).RspNo = gCMDRespTbl_Jap(TblNo).RspNo
                gCMDRespTbl(TblNo).ErrMsg = gCMDRespTbl_Jap(TblNo).ErrMsg
                TblNo += 1
            End While
            gCMDRespTbl(TblNo).RspNo = gCMDRespTbl_Jap(TblNo).RspNo
            gCMDRespTbl(TblNo).ErrMsg = gCMDRespTbl_Jap(TblNo).ErrMsg

            TblNo = 0
            While (Not gEEVTbl_Eng(TblNo).RspNo = "FF")
                gEEVTbl(TblNo).RspNo = gEEVTbl_Jap(TblNo).RspNo
                gEEVTbl(TblNo).ErrMsg = gEEVTbl_Jap(TblNo).ErrMsg
                TblNo += 1
            End While
            gEEVTbl(TblNo).RspNo = gEEVTbl_Jap(TblNo).RspNo
            gEEVTbl(TblNo).ErrMsg = gEEVTbl_Jap(TblNo).ErrMsg

        End If

    End Sub

#End Region


#Region "パラメータ範囲チェック"

    '----------------------------------------------------------------------------------------
    '機能　：移動パルス数の入力値範囲チェック
    '
    '書式　：Public Function CheckMovingPulseValue(ByVal data As Long) As Boolean
    '
    '返り値：True：範囲内
    '        False：範囲外
    '
    '備考　：
    '
    Public Function CheckMovingPulseValue(ByVal data As Long) As Boolean
        ' True for any value from -2147483646 to 2147483646 inclusive. Callers parse into Long
        ' first, so text such as "3000000000" parses but is rejected here.
        CheckMovingPulseValue = True
        If Not ((CmdMovingPulseMinValue <= data) And (data <= CmdMovingPulseMaxValue)) Then
            CheckMovingPulseValue = False
        End If
    End Function

#End Region

#Region "テキスト入力制御関数"

    '----------------------------------------------------------------------------------------
    '機能　：Key Press制御関数
    '
    '書式　：Public Function CheckKeyPressSignDecimalPoint(ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean
    '
    '返り値：True：指定值
    '        False：指定外の値
    '
    '備考　：
    '
    Public Function CheckKeyPressSignDecimalPoint(ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean
        ' True means reject: the character is outside "0" to "9" and is none of backspace, period,
        ' minus or carriage return. For "a" the result is True and KeyPress marks the key handled;
        ' for "7" or "-" it is False and the character is typed.
        CheckKeyPressSignDecimalPoint = False

        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And _
           (e.KeyChar <> vbBack) And _
           (e.KeyChar <> "."c) And _
           (e.KeyChar <> "-") And _
           (e.KeyChar <> vbCr) Then

            CheckKeyPressSignDecimalPoint = True
        End If
    End Function


    Public Function CheckKeyPressSpeedDecimal(ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean
        ' Stricter variant that also rejects period and minus, leaving only digits, backspace and
        ' carriage return.
        CheckKeyPressSpeedDecimal = False

        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And _
           (e.KeyChar <> vbBack) And _
           (e.KeyChar <> vbCr) Then

            CheckKeyPressSpeedDecimal = True
        End If
    End Function

    ''' <summary>
    ''' Reformats only text that parses as a Double, so "1200" becomes "1,200" with "#,0"; text that
    ''' does not parse is left alone. A fractional value would be rounded by the "#,0" format.
    ''' </summary>
    Public Sub SetTextBoxLostFocus(ByVal Control As TextBox, ByVal Formatting As String)
        Dim outD As Double = 0
        If Double.TryParse(Control.Text, outD) Then
            Control.Text = Double.Parse(Control.Text).ToString(Formatting)
        End If
    End Sub

    Public Sub SetTextBoxGotFocus(ByVal Control As TextBox, ByVal Formatting As String)
        ' Selects all the text so typing replaces it. The reformat before the selection turns
        ' "1,200" into "1200".
        Dim outD As Double = 0
        If Not (Control.Text = "") AndAlso Double.TryParse(Control.Text, outD) Then
            Control.Text = Double.Parse(Control.Text.Replace(",", "")).ToString(Formatting).Replace(",", "")
        End If
        ' Empty text skips the reformat but still gets the select-all step.
        Control.SelectionStart = 0
        Control.SelectionLength = Control.TextLength
    End Sub

#End Region

End Class
