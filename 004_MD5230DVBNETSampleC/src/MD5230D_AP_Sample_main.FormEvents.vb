' Holds the main form's code-to-message tables for command responses and EEV reports in Japanese
' and English, the per-unit state array, and the load and shutdown handlers. Loading hands setup
' to InitializeForm. Closing first raises ThreadEnd and stops the screen timer. Then, if at least
' one unit has a serial port object, it waits for ThreadEnd to drop before closing every unit's
' port. Once the form has closed, the whole application exits. The order of setting the flag,
' waiting and then closing keeps the ports open until that wait ends.
Partial Public Class MD5230D_AP_Sample_main
    Inherits Form

#Region "フィールド"

    Private _ThreadEnd As Boolean = False    'フォームを閉じるときスレッド終了フラグ

    ''' <summary>
    ''' Declared with upper bound 50, so it has 51 slots (indices 0 to 50), more than the 24 entries
    ''' in either language table below.
    ''' </summary>
    Public gCMDRespTbl(50) As CMD_RespStructure      '日本語表示時用のコマンドテーブル
    ''' <summary>
    ''' Each entry pairs a two-character hex response code with its message. "00" and "FF" carry
    ''' empty text, and the last entry has both fields empty. The code order matches gCMDRespTbl_Eng
    ''' entry for entry, so one index gives the same code in either language.
    ''' </summary>
    Public gCMDRespTbl_Jap() As CMD_RespStructure = { _
        New CMD_RespStructure("00", ""), _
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
        New CMD_RespStructure("", "") _
    } '応答コードテーブル（日本語）
    ''' <summary>
    ''' Has the same 24 codes in the same order as the Japanese table, and only the message text
    ''' differs. Codes 51 and 52 share one message.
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
        New CMD_RespStructure("52", "Under stop signal input."), _
        New CMD_RespStructure("53", "Select Constant speed in interpolation driving."), _
        New CMD_RespStructure("54", "Set driving speed up to 500Kpps."), _
        New CMD_RespStructure("55", "S-curve acc./dec. cannot be selected in linear interpolation driving."), _
        New CMD_RespStructure("FF", ""), _
        New CMD_RespStructure("", "") _
    } '応答コードテーブル（英語）

    ''' <summary>
    ''' Also has 51 slots (indices 0 to 50), against 39 entries in each EEV language table.
    ''' </summary>
    Public gEEVTbl(50) As CMD_RespStructure    'EEV応答一覧表示用テーブル
    ''' <summary>
    ''' Codes run 10 to 2B, 30 to 35 and 43 to 46, ending with FF. Codes in the gaps, such as 2C or
    ''' 40, have no entry, and 1E, 24, 28, 33, 34 and FF carry empty text.
    ''' </summary>
    Public gEEVTbl_Jap() As CMD_RespStructure = { _
        New CMD_RespStructure("10", "脱調エラー発生"), _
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
        New CMD_RespStructure("27", "モータ励磁オフNG"), _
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
        New CMD_RespStructure("FF", "") _
    }    'EEV応答一覧表示用テーブル（日本語）
    ''' <summary>
    ''' Lists the same 39 codes in the same order as gEEVTbl_Jap, so an index found in one table
    ''' selects the matching message in the other.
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
        New CMD_RespStructure("FF", "") _
    }    'EEV応答一覧表示用テーブル（英語）

    Public gSLMT_Flag As Boolean = False           '+ソフトリミットエラー発生中
    Public gSLMT_FlagY As Boolean = False          '-ソフトリミットエラー発生中

    ''' <summary>
    ''' Sized UnitMax + 1 (indices 0 to UnitMax). The closing handler only walks indices 1 to
    ''' UnitMax, so it never checks or closes the port at index 0.
    ''' </summary>
    Public gUnit(UnitMax) As UnitStructure  'ユニットの動作状態＆動作モード構造体

#End Region

    ''' <summary>
    ''' InitializeComponent builds the designer controls, so it must run before any code touches
    ''' Timer_Screen_No_1 or other controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub MD5130D_AP_Sample_main_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' All setup beyond the designer is deferred to InitializeForm, which runs before the form
        ' is first displayed.
        InitializeForm()
    End Sub

    Private Sub MD5130D_AP_Sample_main_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' i is declared outside the loops so that its final value can be tested after the search.
        Dim i As Integer = 0
        Try
            ' Raising the flag first tells the reader loop to finish, and disabling the timer
            ' stops screen updates during shutdown.
            ThreadEnd = True
            Timer_Screen_No_1.Enabled = False

            ' Stops at the first unit whose port object exists. If none exists, the loop runs out
            ' with i = UnitMax + 1, for example 5 when UnitMax is 4.
            For i = 1 To UnitMax
                If gUnit(i).gSerialPort IsNot Nothing Then
                    Exit For
                End If
            Next
            ' With no port object at all there is nothing to wait for or close, so the form closes
            ' at once.
            If i > UnitMax Then
                Return
            End If

            ' Waits until the reader loop, which only runs on an open port, clears ThreadEnd.
            ' DoEvents around the 10 ms sleep keeps the form pumping messages while closing waits.
            Do
                Application.DoEvents()
                ' The exit test reads unit 1's port, so the wait also ends as soon as that port is
                ' no longer open, even while ThreadEnd is still True.
                System.Threading.Thread.Sleep(10)
                Application.DoEvents()
            Loop While ThreadEnd AndAlso gUnit(1).gSerialPort.IsOpen

            ' Closes every unit whose port object exists, whether or not it was opened. This runs
            ' only after the wait above has ended.
            For i = 1 To UnitMax
                If gUnit(i).gSerialPort Is Nothing Then
                Else
                    gUnit(i).gSerialPort.Close()
                End If
            Next
        Catch ex As Exception
            ' Any exception is only written to the console together with the class and method
            ' name. e.Cancel is never set, so the form still closes.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub MD5130D_AP_Sample_main_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Application.Exit stops all message loops and closes any remaining forms, so the process
        ' ends once this main form has closed.
        Application.Exit()
    End Sub

End Class
