Imports System.Threading
''' <summary>
''' Holds three numbered message tables and two lookups over the shared display table gMsgDispTbl.
''' Every table is read from index 0 until an entry numbered 999 is reached. That makes 999 the end
''' marker, and it must stay the last entry of each table. The order of the other entries does not
''' matter to the lookups, which is why 510 can sit between 8 and 10 and still be found.
''' </summary>
Public Class PoPUpJpnEngNameTable
    ''' <summary>
    ''' One numbered message. Because it is a Structure, each array element holds its own number and
    ''' text, and both fields are public and writable.
    ''' </summary>
    Structure MSG_StructureTBL
        ''' <summary>
        ''' Compared against the Short passed to the lookups. The value 999 is reserved as the
        ''' end-of-table marker and is never matched as a message.
        ''' </summary>
        Dim MsgNo As Short
        ''' <summary>
        ''' The text may be empty, may carry trailing spaces, may contain vbCrLf line breaks, and
        ''' may hold {0}/{1} placeholders. Copying and lookup leave all of these unchanged.
        ''' </summary>
        Dim MsgStr As String
        'コンストラクタ
        Sub New(ByVal MsgID As Short, ByVal PopupMsg As String)
            ' Every New MSG_StructureTBL(...) in the three tables passes through here, so each
            ' element's number comes only from this assignment. The literal numbers in the tables
            ' all lie between 1 and 999, well inside the Short range of -32768 to 32767, so
            ' narrowing them to Short changes no value. An element built with the structure's
            ' built-in parameterless constructor would keep MsgNo at 0 instead. No entry in these
            ' tables uses 0, so once one of these sets is copied, a lookup for 0 finds no match
            ' and returns "".
            Me.MsgNo = MsgID
            ' The text is stored as passed. With the built-in parameterless constructor, MsgStr
            ' would be Nothing rather than an empty string. The entries meant to be blank, such as
            ' 30, pass "" explicitly, so GetPopUpMsg_NoneMsgNo returns a real empty string for
            ' them and not Nothing.
            Me.MsgStr = PopupMsg
        End Sub 'New
    End Structure

    '**************************************************************************************
    '
    '   PoPUp日本語名
    '
    '**************************************************************************************
    '====================================================================
    Public Shared ConfigSpeedMode1DsdTimeMsgX As String = "Speed1 ""Ｘ"" "
    ''' <summary>
    ''' Each X label is made of the mode name, a space, the full-width Ｘ inside literal quotes, and
    ''' a trailing space, so text appended directly after it starts after a gap. Example:
    ''' ConfigSpeedMode2DsdTimeMsgX &amp; "100" yields Speed2 "Ｘ" 100.
    ''' </summary>
    Public Shared ConfigSpeedMode2DsdTimeMsgX As String = "Speed2 ""Ｘ"" "
    ''' <summary>
    ''' Apart from the digit after Speed, the four X labels match character for character. Code that
    ''' tells them apart by content has to look at index 5, which holds that digit; here it is 3.
    ''' </summary>
    Public Shared ConfigSpeedMode3DsdTimeMsgX As String = "Speed3 ""Ｘ"" "
    ''' <summary>
    ''' Labels exist only for Speed1 to Speed4, both here and in the Y group. Message 829 refers to
    ''' a Speed Select 5 state, but no label field covers a fifth mode.
    ''' </summary>
    Public Shared ConfigSpeedMode4DsdTimeMsgX As String = "Speed4 ""Ｘ"" "
    ''' <summary>
    ''' The four Y labels mirror the X labels above. The doubled quotes put literal quote marks
    ''' around the full-width axis letter, so this value is Speed1 "Ｙ" followed by a space. These
    ''' are writable Shared fields, so an assignment anywhere changes the label for the whole
    ''' program.
    ''' </summary>
    Public Shared ConfigSpeedMode1DsdTimeMsgY As String = "Speed1 ""Ｙ"" "
    ''' <summary>
    ''' Each label is 11 characters long. They are Speed2 (6 characters), a space, a quote, the
    ''' full-width Ｙ (one UTF-16 character), a quote and the trailing space. The X labels have the
    ''' same length, so code that pads or aligns them can treat all eight alike.
    ''' </summary>
    Public Shared ConfigSpeedMode2DsdTimeMsgY As String = "Speed2 ""Ｙ"" "
    ''' <summary>
    ''' An X label and its Y partner differ only at index 8, the axis letter between the quotes.
    ''' Comparing ConfigSpeedMode3DsdTimeMsgX with ConfigSpeedMode3DsdTimeMsgY using = gives False,
    ''' because Ｘ and Ｙ are distinct characters.
    ''' </summary>
    Public Shared ConfigSpeedMode3DsdTimeMsgY As String = "Speed3 ""Ｙ"" "
    ''' <summary>
    ''' No method in this class reads or assigns these eight labels, and they live apart from
    ''' gMsgDispTbl. Copying a message set with PopupErrorMessageTable_Creation therefore leaves
    ''' them exactly as written here, whichever language that copy uses.
    ''' </summary>
    Public Shared ConfigSpeedMode4DsdTimeMsgY As String = "Speed4 ""Ｙ"" "
    '===================================================================================
    '   エラー・ビジー
    '====================================================================
    Public Shared gJMsgTbl_Jap() As MSG_StructureTBL = {
        New MSG_StructureTBL(1, "コマンドの実行に失敗しました。"),
        New MSG_StructureTBL(2, "プログラム停止中のため操作が拒絶されました。"),
        New MSG_StructureTBL(3, "動作要求拒否                   "),
        New MSG_StructureTBL(4, "モータ回転中のため操作が拒絶されました。"),
        New MSG_StructureTBL(5, "モータ停止待ちのため操作が拒絶されました。"),
        New MSG_StructureTBL(6, "コマンドパラメータエラー       "),
        New MSG_StructureTBL(7, "モータ停止中のため操作が拒絶されました。"),
        New MSG_StructureTBL(8, "プログラム実行中のため操作が拒絶されました。"),
        New MSG_StructureTBL(510, "コマンドエラー           "),
        New MSG_StructureTBL(10, "EEPROM書込み失敗しました。"),
        New MSG_StructureTBL(11, "アップロード中にEEPROM読出しに失敗しました。"),
        New MSG_StructureTBL(12, "登録該当プログラム無し         "),
        New MSG_StructureTBL(13, "アップロード中に無応答タイムアウトが発生しました。"),
        New MSG_StructureTBL(14, "S字加減速モータ回転中でのスピード設定はできません。"),
        New MSG_StructureTBL(15, "モータが励磁オフしています。"),
        New MSG_StructureTBL(16, "脱調エラーです。[Controller Reset]を押し、適切な値を設定してください。"),
        New MSG_StructureTBL(17, "指定位置通過待ち[WTP]中にモータ停止が発生、またはモータ停止状態です。"),
        New MSG_StructureTBL(18, "位置条件ジャンプ[PJP]でモータ停止中に本コマンドを実行した。"),
        New MSG_StructureTBL(19, "STOP信号によるプログラム停止が発生しました。"),
        New MSG_StructureTBL(20, "モータ回転中のためユーザプログラムコマンドが拒絶されました。"),
        New MSG_StructureTBL(21, "装置内部で異常発生             "),
        New MSG_StructureTBL(22, "コマンドパラメータエラー       "),
        New MSG_StructureTBL(23, "モータ停止中のためユーザプログラムコマンドが拒絶されました。"),
        New MSG_StructureTBL(24, "[IJP,PJP,JMP,JSR]ジャンプ先ラベルエラー"),
        New MSG_StructureTBL(25, "入力条件ジャンプ[IJP]未定義入力ポート番号エラー"),
        New MSG_StructureTBL(26, "EEPROM書込み失敗               "),
        New MSG_StructureTBL(27, "ユーザプログラム実行中にEEPROMの読み出しに失敗しました。"),
        New MSG_StructureTBL(28, "サブルーチン（JSR）、反復コマンド（REP-RED）が3階層を超えています。"),
        New MSG_StructureTBL(29, "モータ停止待ち                 "),
        New MSG_StructureTBL(30, ""),
        New MSG_StructureTBL(31, "プログラムで不正な命令が実行されました。"),
        New MSG_StructureTBL(32, "ソフトウェアリミット＋が発生しました。"),
        New MSG_StructureTBL(33, "ソフトウェアリミット－が発生しました。"),
        New MSG_StructureTBL(34, "ハードウェアリミット＋が発生しました。"),
        New MSG_StructureTBL(35, "ハードウェアリミット－が発生しました。"),
        New MSG_StructureTBL(36, ""),
        New MSG_StructureTBL(37, "EMGエラーが発生しました。"),
        New MSG_StructureTBL(38, "自動原点出しにて異常が発生しました。"),
        New MSG_StructureTBL(39, "モータが励磁オフしています。"),
        New MSG_StructureTBL(41, "補間データ書込みエラーが発生しました。"),
        New MSG_StructureTBL(42, "補間エラーが発生しました。"),
        New MSG_StructureTBL(43, "STOP信号によるモータ励磁オフが発生しました。"),
        New MSG_StructureTBL(48, "ダウンロード中に無応答タイムアウトが発生しました。"),
        New MSG_StructureTBL(49, "Ｓ字ドライブ中はSPDコマンドが実行できません。"),
        New MSG_StructureTBL(50, "指定位置通過待ち[WTP]で通過位置を既に通過してしまっています。"),
        New MSG_StructureTBL(53, "STOP信号によりモータが停止しました。"),
        New MSG_StructureTBL(54, "自動原点出しのステップ３開始時にリミットエラーが発生しました。"),
        New MSG_StructureTBL(55, "自動原点出しのステップ２開始時にリミットエラーが発生"),
        New MSG_StructureTBL(56, "自動原点出しのステップ１開始時にリミットエラーが発生"),
        New MSG_StructureTBL(64, "登録該当プログラムラベルが見つかりません。"),
        New MSG_StructureTBL(66, "STOP信号入力中のため命令が拒絶されました。"),
        New MSG_StructureTBL(67, "補間ドライブでのスピード設定によるドライブモードが定速モードではありません。"),
        New MSG_StructureTBL(68, "補間ドライブでのスピード設定によるドライブスピードがオーバーしています。"),
        New MSG_StructureTBL(70, "直線補間ドライブでのドライブモードは、Ｓ字モードの使用はできません。"),
        New MSG_StructureTBL(80, "脱調エラー発生中のため命令が拒絶されました。"),
        New MSG_StructureTBL(81, "STOP信号入力中のため命令が拒絶されました。"),
        New MSG_StructureTBL(82, "STOP信号入力中のため命令が拒絶されました。"),
        New MSG_StructureTBL(83, "補間ドライブでのスピード設定によるドライブモードが定速モードではありません。"),
        New MSG_StructureTBL(84, "補間ドライブでのスピード設定によるドライブスピードがオーバーしています。"),
        New MSG_StructureTBL(85, "直線補間ドライブでのドライブモードは、Ｓ字モードの使用はできません。"),
        New MSG_StructureTBL(86, "両方向のリミット信号がアクティブのため自動原点出しができません。"),
        New MSG_StructureTBL(201, "プログラム取得に失敗しました。"),
        New MSG_StructureTBL(202, "プログラム登録に失敗しました。"),
        New MSG_StructureTBL(203, "コンフィグレーション取得に失敗しました。"),
        New MSG_StructureTBL(204, "コンフィグレーション登録に失敗しました。"),
        New MSG_StructureTBL(501, "入力チェックパラメータエラーです。                   "),
        New MSG_StructureTBL(502, "データ入力エラーです。                               "),
        New MSG_StructureTBL(503, "入力範囲外の数値が入力されました。"),
        New MSG_StructureTBL(504, "データ入力エラーです。                               "),
        New MSG_StructureTBL(505, "方向入力 ""+"" or ""-"" 以外が入力されました。"),
        New MSG_StructureTBL(506, "選択値がエラーです。"),
        New MSG_StructureTBL(507, "{0}から{1}の範囲で入力してください。                 "),
        New MSG_StructureTBL(508, "軸を指定してください。"),
        New MSG_StructureTBL(509, "入力範囲外の数値が入力されました。最大値は{1}です。"),
        New MSG_StructureTBL(511, "{0}は{1}に変更しました。                                 "),
        New MSG_StructureTBL(512, "減速時間が大きすぎます。より小さな値にして下さい。"),
        New MSG_StructureTBL(521, "サブルーチンからは実行できません。"),
        New MSG_StructureTBL(522, "データ入力エラーです。                               "),
        New MSG_StructureTBL(523, "入力範囲外の数値が入力されました。"),
        New MSG_StructureTBL(531, "プログラムが編集中です。プログラムを保存しますか？"),
        New MSG_StructureTBL(550, "コマンドが設定されていません。                       "),
        New MSG_StructureTBL(551, "プログラムラベルは'P01'～'P63'で入力してください。   "),
        New MSG_StructureTBL(552, "サブルーチンラベルは'S01'～'S19'で入力してください。 "),
        New MSG_StructureTBL(553, "ジャンプラベルは'J01'～'J63'で入力してください。     "),
        New MSG_StructureTBL(554, "プログラムの先頭行にプログラムラベルがありません。"),
        New MSG_StructureTBL(555, "プログラム中にENDコマンドがありません。              "),
        New MSG_StructureTBL(556, "プログラム中にプログラムラベルがありません。        "),
        New MSG_StructureTBL(557, "指定したジャンプラベルがありません。                 "),
        New MSG_StructureTBL(558, "指定したサブルーチンラベルがありません。             "),
        New MSG_StructureTBL(559, "ラベルが重複しています。                             "),
        New MSG_StructureTBL(560, "サブルーチン内にENDコマンドが存在します。            "),
        New MSG_StructureTBL(561, "RETコマンドはサブルーチンの最終行に記述してください。"),
        New MSG_StructureTBL(562, "ジャンプラベルが自プログラム外に設定されています。   "),
        New MSG_StructureTBL(563, "サブルーチンは3階層までです。"),
        New MSG_StructureTBL(564, "REPコマンドは3階層までです。"),
        New MSG_StructureTBL(565, "ENDコマンドは正しい行に記述してください。          "),
        New MSG_StructureTBL(566, "ジャンプラベルのみ指定してください。                 "),
        New MSG_StructureTBL(567, "サブルーチンラベルのみ指定してください。             "),
        New MSG_StructureTBL(568, "REP-REDの構成が正しくありません。                    "),
        New MSG_StructureTBL(569, "コマンドが存在しません。                             "),
        New MSG_StructureTBL(570, "ドライブ中のUnit変更はできません。                "),
        New MSG_StructureTBL(572, "プログラムのチェックはOKです。"),
        New MSG_StructureTBL(591, "操作ツールから本体へのデータ送信中にタイムアウトが発生しました。"),
        New MSG_StructureTBL(592, "本体からのデータ受信中にタイムアウトが発生しました。"),
        New MSG_StructureTBL(681, "プログラム実行中                                     "),
        New MSG_StructureTBL(682, "プログラム一時停止中                                 "),
        New MSG_StructureTBL(683, "プログラム強制停止                                   "),
        New MSG_StructureTBL(691, "フレーミングエラー                                   "),
        New MSG_StructureTBL(692, "ポートオーバーラン                                   "),
        New MSG_StructureTBL(693, "受信バッファオーバーフロー                           "),
        New MSG_StructureTBL(694, "パリティエラー                                       "),
        New MSG_StructureTBL(695, "送信バッファがいっぱい。                               "),
        New MSG_StructureTBL(700, "自動原点出しに関する入力値である原点低速サーチ速度、原点オフセット移動量は、パラメータタブにあります。"),
        New MSG_StructureTBL(701, "パルススケール分子、パルススケール分母は、すべての位置データに影響するため、環境に合わせ一番最初に設定して下さい。"),
        New MSG_StructureTBL(702, "注意"),
        New MSG_StructureTBL(800, "プログラムRunモード中は、コンフィグレーションデータのダウンロードできません。"),
        New MSG_StructureTBL(801, "コンフィグレーションデータが変更されています。" & vbCrLf & "コンフィグレーションデータのダウンロードを行ってください。"),
        New MSG_StructureTBL(802, "操作ツール画面上のプログラムと本体内のプログラムが同一でない状態です。" & vbCrLf & "メイン画面から[File(F)]→[Download(D)]→[All]を選択し実行してください。"),
        New MSG_StructureTBL(803, "コンフィグレーションデータのダウンロードでエラーが発生しました。"),
        New MSG_StructureTBL(804, "ダウンロードが本体側で受付けられない状態です。"),
        New MSG_StructureTBL(805, "プログラムのダウンロードでエラーが発生しました。"),
        New MSG_StructureTBL(806, "コンフィグレーションデータが変更されていますが" & vbCrLf & "本体からアップロードすると変更したデータが消失します。よろしいですか？"),
        New MSG_StructureTBL(807, "モータの回転中はコンフィグレーションデータのダウンロードはできません。"),
        New MSG_StructureTBL(808, "本体内のプログラムが空です。"),
        New MSG_StructureTBL(809, "コンフィグレーションデータのダウンロードが完了しました。"),
        New MSG_StructureTBL(810, "プログラムのダウンロードが完了しました。"),
        New MSG_StructureTBL(811, "本体を工場出荷時の状態にしました。"),
        New MSG_StructureTBL(812, "本体のプログラムとコンフィグレーションデータを工場出荷時の状態にします。よろしいですか？"),
        New MSG_StructureTBL(813, "本体のプログラムを消去します。よろしいですか？"),
        New MSG_StructureTBL(814, "本体のコンフィグレーションデータを工場出荷時の状態にします。よろしいですか？"),
        New MSG_StructureTBL(815, "ユニット名称を入力してください。"),
        New MSG_StructureTBL(816, "入力した文字列が不正です。半角英数文字以外が使用されています。"),
        New MSG_StructureTBL(817, "修正したプログラムが消失します。" & vbCrLf & "このままユニットを切替えますか？"),
        New MSG_StructureTBL(818, "修正したコンフィグレーションデータが消失します。" & vbCrLf & "このままユニットを切替えますか？"),
        New MSG_StructureTBL(819, "画面を閉じると、修正したコンフィグレーションデータが消失します。" & vbCrLf & "コンフィグレーションデータをセーブしますか？"),
        New MSG_StructureTBL(820, "ユニット名称のダウンロードが完了しました。"),
        New MSG_StructureTBL(821, "ドライブスピードはスタートスピードより速く設定してください。"),
        New MSG_StructureTBL(822, "パルススケール分子、パルススケール分母は、すべての位置データに影響します。" & vbCrLf & "本当に変更しますか？"),
        New MSG_StructureTBL(823, "プログラムが変更されています。" & vbCrLf & "ダウンロードすると変更したプログラムが消失します。" & vbCrLf & "変更したプログラムを保存しますか？"),
        New MSG_StructureTBL(825, "コンフィグレーションを保存しますか？"),
        New MSG_StructureTBL(826, "Test Runでは、本体のモータが励磁オフします。" & vbCrLf & "よろしいですか？"),
        New MSG_StructureTBL(827, "本体のモータが励磁オフする命令を送信します。" & vbCrLf & "よろしいですか？"),
        New MSG_StructureTBL(828, "Ｘ，Ｙ軸を同時に実行することはできません。"),
        New MSG_StructureTBL(829, "Speed Select ５選択状態では、アプリケーションを終了できません。" & vbCrLf & "Speed Select １から４の何れかを選択してからアプリケーションを終了してください。"),
        New MSG_StructureTBL(830, "モータが励磁オフでは、アプリケーションを終了できません。" & vbCrLf & "モータを励磁オンしてからアプリケーションを終了してください。"),
        New MSG_StructureTBL(831, "ファイル名が長すぎます。"),
        New MSG_StructureTBL(832, "コンフィグレーションデータが変更されています。" & vbCrLf & "コンフィグレーションデータをダウンロードしますか？"),
        New MSG_StructureTBL(833, "プログラム実行モード中は、保存できません。"),
        New MSG_StructureTBL(834, "このままユニットを切替えますか？"),
        New MSG_StructureTBL(999, "")
    }
    ''' <summary>
    ''' Literal-translation Japanese set. It uses the same numbers in the same order as
    ''' gJMsgTbl_Jap, but some texts differ; for example, 36 has text here and is empty in
    ''' gJMsgTbl_Jap. It must also end with 999.
    ''' </summary>
    Public Shared gJMsgTbl_PJap() As MSG_StructureTBL = {
        New MSG_StructureTBL(1, "コマンドの実行に失敗しました。"),
        New MSG_StructureTBL(2, "プログラム停止中のため操作が拒絶されました。"),
        New MSG_StructureTBL(3, "動作要求拒否                   "),
        New MSG_StructureTBL(4, "モータ回転中のため操作が拒絶されました。"),
        New MSG_StructureTBL(5, "モータ停止待ちのため操作が拒絶されました。"),
        New MSG_StructureTBL(6, "コマンドパラメータエラー       "),
        New MSG_StructureTBL(7, "モータ停止中のため操作が拒絶されました。"),
        New MSG_StructureTBL(8, "プログラム実行中のため操作が拒絶されました。"),
        New MSG_StructureTBL(510, "コマンドエラー           "),
        New MSG_StructureTBL(10, "EEPROM書込み失敗しました。"),
        New MSG_StructureTBL(11, "アップロード中にEEPROM読出しに失敗しました。"),
        New MSG_StructureTBL(12, "登録該当プログラム無し         "),
        New MSG_StructureTBL(13, "アップロード中に無応答タイムアウトが発生しました。"),
        New MSG_StructureTBL(14, "S字加減速モータ回転中でのスピード設定はできません。"),
        New MSG_StructureTBL(15, "モータが励磁オフしています。"),
        New MSG_StructureTBL(16, "脱調エラーです。[本体リセット]を押し、適切な値を設定してください。"),
        New MSG_StructureTBL(17, "指定位置通過待ち[WTP]中にモータ停止が発生、またはモータ停止状態です。"),
        New MSG_StructureTBL(18, "位置条件ジャンプ[PJP]でモータ停止中に本コマンドを実行した。"),
        New MSG_StructureTBL(19, "STOP信号によるプログラム停止が発生しました。"),
        New MSG_StructureTBL(20, "モータ回転中のためユーザプログラムコマンドが拒絶されました。"),
        New MSG_StructureTBL(21, "装置内部で異常発生             "),
        New MSG_StructureTBL(22, "コマンドパラメータエラー       "),
        New MSG_StructureTBL(23, "モータ停止中のためユーザプログラムコマンドが拒絶されました。"),
        New MSG_StructureTBL(24, "[IJP,PJP,JMP,JSR]ジャンプ先ラベルエラー"),
        New MSG_StructureTBL(25, "入力条件ジャンプ[IJP]未定義入力ポート番号エラー"),
        New MSG_StructureTBL(26, "EEPROM書込み失敗               "),
        New MSG_StructureTBL(27, "ユーザプログラム実行中にEEPROMの読み出しに失敗しました。"),
        New MSG_StructureTBL(28, "サブルーチン（JSR）、反復コマンド（REP-RED）が3階層を超えています。"),
        New MSG_StructureTBL(29, "モータ停止待ち                 "),
        New MSG_StructureTBL(30, ""),
        New MSG_StructureTBL(31, "プログラムで不正な命令が実行されました。"),
        New MSG_StructureTBL(32, "ソフトウェアリミット＋が発生しました。"),
        New MSG_StructureTBL(33, "ソフトウェアリミット－が発生しました。"),
        New MSG_StructureTBL(34, "ハードウェアリミット＋が発生しました。"),
        New MSG_StructureTBL(35, "ハードウェアリミット－が発生しました。"),
        New MSG_StructureTBL(36, "過電流を検出しました。"),
        New MSG_StructureTBL(37, "EMGエラーが発生しました。"),
        New MSG_StructureTBL(38, "自動原点出しにて異常が発生しました。"),
        New MSG_StructureTBL(39, "モータが励磁オフしています。"),
        New MSG_StructureTBL(41, "補間データ書込みエラーが発生しました。"),
        New MSG_StructureTBL(42, "補間エラーが発生しました。"),
        New MSG_StructureTBL(43, "STOP信号によるモータ励磁オフが発生しました。"),
        New MSG_StructureTBL(48, "ダウンロード中に無応答タイムアウトが発生しました。"),
        New MSG_StructureTBL(49, "Ｓ字ドライブ中はSPDコマンドが実行できません。"),
        New MSG_StructureTBL(50, "指定位置通過待ち[WTP]で通過位置を既に通過してしまっています。"),
        New MSG_StructureTBL(53, "STOP信号によりモータが停止しました。"),
        New MSG_StructureTBL(54, "自動原点出しのステップ３開始時にリミットエラーが発生しました。"),
        New MSG_StructureTBL(55, "自動原点出しのステップ２開始時にリミットエラーが発生"),
        New MSG_StructureTBL(56, "自動原点出しのステップ１開始時にリミットエラーが発生"),
        New MSG_StructureTBL(64, "登録該当プログラムラベルが見つかりません。"),
        New MSG_StructureTBL(66, "STOP信号入力中のため命令が拒絶されました。"),
        New MSG_StructureTBL(67, "補間ドライブでのスピード設定によるドライブモードが定速モードではありません。"),
        New MSG_StructureTBL(68, "補間ドライブでのスピード設定によるドライブスピードがオーバーしています。"),
        New MSG_StructureTBL(70, "直線補間ドライブでのドライブモードは、Ｓ字モードの使用はできません。"),
        New MSG_StructureTBL(80, "脱調エラー発生中のため命令が拒絶されました。"),
        New MSG_StructureTBL(81, "STOP信号入力中のため命令が拒絶されました。"),
        New MSG_StructureTBL(82, "STOP信号入力中のため命令が拒絶されました。"),
        New MSG_StructureTBL(83, "補間ドライブでのスピード設定によるドライブモードが定速モードではありません。"),
        New MSG_StructureTBL(84, "補間ドライブでのスピード設定によるドライブスピードがオーバーしています。"),
        New MSG_StructureTBL(85, "直線補間ドライブでのドライブモードは、Ｓ字モードの使用はできません。"),
        New MSG_StructureTBL(86, "両方向のリミット信号がアクティブのため自動原点出しができません。"),
        New MSG_StructureTBL(201, "プログラム取得に失敗しました。"),
        New MSG_StructureTBL(202, "プログラム登録に失敗しました。"),
        New MSG_StructureTBL(203, "コンフィグレーション取得に失敗しました。"),
        New MSG_StructureTBL(204, "コンフィグレーション登録に失敗しました。"),
        New MSG_StructureTBL(501, "入力チェックパラメータエラーです。                   "),
        New MSG_StructureTBL(502, "データ入力エラーです。                               "),
        New MSG_StructureTBL(503, "入力範囲外の数値が入力されました。"),
        New MSG_StructureTBL(504, "データ入力エラーです。                               "),
        New MSG_StructureTBL(505, "方向入力 ""+"" or ""-"" 以外が入力されました。"),
        New MSG_StructureTBL(506, "選択値がエラーです。"),
        New MSG_StructureTBL(507, "{0}から{1}の範囲で入力してください。                 "),
        New MSG_StructureTBL(508, "軸を指定してください。"),
        New MSG_StructureTBL(509, "入力範囲外の数値が入力されました。最大値は{1}です。"),
        New MSG_StructureTBL(511, "{0}は{1}に変更しました。                                 "),
        New MSG_StructureTBL(512, "減速時間が大きすぎます。より小さな値にして下さい。"),
        New MSG_StructureTBL(521, "サブルーチンからは実行できません。"),
        New MSG_StructureTBL(522, "データ入力エラーです。                               "),
        New MSG_StructureTBL(523, "入力範囲外の数値が入力されました。"),
        New MSG_StructureTBL(531, "プログラムが編集中です。プログラムを保存しますか？"),
        New MSG_StructureTBL(550, "コマンドが設定されていません。                       "),
        New MSG_StructureTBL(551, "プログラムラベルは'P01'～'P63'で入力してください。   "),
        New MSG_StructureTBL(552, "サブルーチンラベルは'S01'～'S19'で入力してください。 "),
        New MSG_StructureTBL(553, "ジャンプラベルは'J01'～'J63'で入力してください。     "),
        New MSG_StructureTBL(554, "プログラムの先頭行にプログラムラベルがありません。"),
        New MSG_StructureTBL(555, "プログラム中にENDコマンドがありません。              "),
        New MSG_StructureTBL(556, "プログラム中にプログラムラベルがありません。        "),
        New MSG_StructureTBL(557, "指定したジャンプラベルがありません。                 "),
        New MSG_StructureTBL(558, "指定したサブルーチンラベルがありません。             "),
        New MSG_StructureTBL(559, "ラベルが重複しています。                             "),
        New MSG_StructureTBL(560, "サブルーチン内にENDコマンドが存在します。            "),
        New MSG_StructureTBL(561, "RETコマンドはサブルーチンの最終行に記述してください。"),
        New MSG_StructureTBL(562, "ジャンプラベルが自プログラム外に設定されています。   "),
        New MSG_StructureTBL(563, "サブルーチンは3階層までです。"),
        New MSG_StructureTBL(564, "REPコマンドは3階層までです。"),
        New MSG_StructureTBL(565, "ENDコマンドは正しい行に記述してください。          "),
        New MSG_StructureTBL(566, "ジャンプラベルのみ指定してください。                 "),
        New MSG_StructureTBL(567, "サブルーチンラベルのみ指定してください。             "),
        New MSG_StructureTBL(568, "REP-REDの構成が正しくありません。                    "),
        New MSG_StructureTBL(569, "コマンドが存在しません。                             "),
        New MSG_StructureTBL(570, "ドライブ中のUnit変更はできません。                "),
        New MSG_StructureTBL(572, "プログラムのチェックはOKです。"),
        New MSG_StructureTBL(591, "操作ツールから本体へのデータ送信中にタイムアウトが発生しました。"),
        New MSG_StructureTBL(592, "本体からのデータ受信中にタイムアウトが発生しました。"),
        New MSG_StructureTBL(681, "プログラム実行中                                     "),
        New MSG_StructureTBL(682, "プログラム一時停止中                                 "),
        New MSG_StructureTBL(683, "プログラム強制停止                                   "),
        New MSG_StructureTBL(691, "フレーミングエラー                                   "),
        New MSG_StructureTBL(692, "ポートオーバーラン                                   "),
        New MSG_StructureTBL(693, "受信バッファオーバーフロー                           "),
        New MSG_StructureTBL(694, "パリティエラー                                       "),
        New MSG_StructureTBL(695, "送信バッファがいっぱい。                               "),
        New MSG_StructureTBL(700, "自動原点出しに関する入力値である原点低速サーチ速度、原点オフセット移動量は、パラメータタブにあります。"),
        New MSG_StructureTBL(701, "パルススケール分子、パルススケール分母は、すべての位置データに影響するため、環境に合わせ一番最初に設定して下さい。"),
        New MSG_StructureTBL(702, "注意"),
        New MSG_StructureTBL(800, "プログラム実行モード中は、コンフィグレーションデータのダウンロードできません。"),
        New MSG_StructureTBL(801, "コンフィグレーションデータが変更されています。" & vbCrLf & "コンフィグレーションデータのダウンロードを行ってください。"),
        New MSG_StructureTBL(802, "操作ツール画面上のプログラムと本体内のプログラムが同一でない状態です。" & vbCrLf & "メイン画面から[ファイル(F)]→[本体へ書込み(D)]→[プログラムとコンフィグレーション]を選択し実行してください。"),
        New MSG_StructureTBL(803, "コンフィグレーションデータのダウンロードでエラーが発生しました。"),
        New MSG_StructureTBL(804, "ダウンロードが本体側で受付けられない状態です。"),
        New MSG_StructureTBL(805, "プログラムのダウンロードでエラーが発生しました。"),
        New MSG_StructureTBL(806, "コンフィグレーションデータが変更されていますが" & vbCrLf & "本体からアップロードすると変更したデータが消失します。よろしいですか？"),
        New MSG_StructureTBL(807, "モータの回転中はコンフィグレーションデータのダウンロードはできません。"),
        New MSG_StructureTBL(808, "本体内のプログラムが空です。"),
        New MSG_StructureTBL(809, "コンフィグレーションデータのダウンロードが完了しました。"),
        New MSG_StructureTBL(810, "プログラムのダウンロードが完了しました。"),
        New MSG_StructureTBL(811, "本体を工場出荷時の状態にしました。"),
        New MSG_StructureTBL(812, "本体のプログラムとコンフィグレーションデータを工場出荷時の状態にします。よろしいですか？"),
        New MSG_StructureTBL(813, "本体のプログラムを消去します。よろしいですか？"),
        New MSG_StructureTBL(814, "本体のコンフィグレーションデータを工場出荷時の状態にします。よろしいですか？"),
        New MSG_StructureTBL(815, "ユニット名称を入力してください。"),
        New MSG_StructureTBL(816, "入力した文字列が不正です。半角英数文字以外が使用されています。"),
        New MSG_StructureTBL(817, "修正したプログラムが消失します。" & vbCrLf & "このままユニットを切替えますか？"),
        New MSG_StructureTBL(818, "修正したコンフィグレーションデータが消失します。" & vbCrLf & "このままユニットを切替えますか？"),
        New MSG_StructureTBL(819, "画面を閉じると、修正したコンフィグレーションデータが消失します。" & vbCrLf & "コンフィグレーションデータをセーブしますか？"),
        New MSG_StructureTBL(820, "ユニット名称のダウンロードが完了しました。"),
        New MSG_StructureTBL(821, "ドライブスピードはスタートスピードより速く設定してください。"),
        New MSG_StructureTBL(822, "パルススケール分子、パルススケール分母は、すべての位置データに影響します。" & vbCrLf & "本当に変更しますか？"),
        New MSG_StructureTBL(823, "プログラムが変更されています。" & vbCrLf & "ダウンロードすると変更したプログラムが消失します。" & vbCrLf & "変更したプログラムを保存しますか？"),
        New MSG_StructureTBL(825, "コンフィグレーションを保存しますか？"),
        New MSG_StructureTBL(826, "テストモードでは、本体のモータが励磁オフします。" & vbCrLf & "よろしいですか？"),
        New MSG_StructureTBL(827, "本体のモータが励磁オフする命令を送信します。" & vbCrLf & "よろしいですか？"),
        New MSG_StructureTBL(828, "Ｘ，Ｙ軸を同時に実行することはできません。"),
        New MSG_StructureTBL(829, "スピードモード選択 ５選択状態では、アプリケーションを終了できません。" & vbCrLf & "スピードモード選択 １から４の何れかを選択してからアプリケーションを終了してください。"),
        New MSG_StructureTBL(830, "モータが励磁オフでは、アプリケーションを終了できません。" & vbCrLf & "モータを励磁オンしてからアプリケーションを終了してください。"),
        New MSG_StructureTBL(831, "ファイル名が長すぎます。"),
        New MSG_StructureTBL(832, "コンフィグレーションデータが変更されています。" & vbCrLf & "コンフィグレーションデータをダウンロードしますか？"),
        New MSG_StructureTBL(833, "プログラム実行モード中は、保存できません。"),
        New MSG_StructureTBL(834, "このままユニットを切替えますか？"),
        New MSG_StructureTBL(999, "")
    }
    ''' <summary>
    ''' English set, the one PopupErrorMessageTable_Creation copies into gMsgDispTbl. It has no
    ''' entry 827, so both lookups return an empty string for 827 once this set is copied. Entries
    ''' 18, 30 and 36 are empty, so GetPopUpMsg returns only the number and colon for them, for
    ''' example "18: ".
    ''' </summary>
    Public Shared gEMsgTbl_Eng() As MSG_StructureTBL = {
        New MSG_StructureTBL(1, "Command execution failed.                                          "),
        New MSG_StructureTBL(2, "Operation rejected because of program stop."),
        New MSG_StructureTBL(3, "Action request rejected.                                       "),
        New MSG_StructureTBL(4, "Operation rejected because of motor rotation."),
        New MSG_StructureTBL(5, "Operation rejected because waiting for motor stop."),
        New MSG_StructureTBL(6, "Parameter error.                                                "),
        New MSG_StructureTBL(7, "Operation rejected because of motor stop."),
        New MSG_StructureTBL(8, "Operation rejected because of program execution."),
        New MSG_StructureTBL(510, "Undefined command.                                            "),
        New MSG_StructureTBL(10, "EEPROM write error.                                      "),
        New MSG_StructureTBL(11, "EEPROM read error while uploading.                        "),
        New MSG_StructureTBL(12, "Program label not found.                                      "),
        New MSG_StructureTBL(13, "Communication time out error while uploading.                    "),
        New MSG_StructureTBL(14, "Speed setting disabled while S-curve acceleration and deceleration."),
        New MSG_StructureTBL(15, "Motor excitation off.                                         "),
        New MSG_StructureTBL(16, "Step out error. Click ""Controller Reset"".  Set proper value.     "),
        New MSG_StructureTBL(17, "Cannot ""WTP"" because motor stop.                            "),
        New MSG_StructureTBL(18, ""),
        New MSG_StructureTBL(19, "Program stop by STOP signal.                           "),
        New MSG_StructureTBL(20, "User Program Command rejected for motor rotation."),
        New MSG_StructureTBL(21, "Firmware error.                                                    "),
        New MSG_StructureTBL(22, "Parameter error.                                                   "),
        New MSG_StructureTBL(23, "User Program Command rejected for motor stop."),
        New MSG_StructureTBL(24, "No assigned jump label for ""IJP"",""PJP"",""JMP"",""JSR"".        "),
        New MSG_StructureTBL(25, "No input port number assigned by ""IJP"".                          "),
        New MSG_StructureTBL(26, "EEPROM write error.                                                "),
        New MSG_StructureTBL(27, "EEPROM read error while user program running.                      "),
        New MSG_StructureTBL(28, "Over three nested loops of ""JSR"" or ""REP-RED"".                 "),
        New MSG_StructureTBL(29, "Await motor stop.                                                  "),
        New MSG_StructureTBL(30, ""),
        New MSG_StructureTBL(31, "Program execution failed.                                          "),
        New MSG_StructureTBL(32, "Software (+) limit error.                                          "),
        New MSG_StructureTBL(33, "Software (-) limit error.                                          "),
        New MSG_StructureTBL(34, "Hardware (+) limit error.                                          "),
        New MSG_StructureTBL(35, "Hardware (-) limit error.                                          "),
        New MSG_StructureTBL(36, ""),
        New MSG_StructureTBL(37, "Emergency error.                                                   "),
        New MSG_StructureTBL(38, "Home search error.                                                 "),
        New MSG_StructureTBL(39, "Motor excitation off.                                              "),
        New MSG_StructureTBL(41, "Interpolation error."),
        New MSG_StructureTBL(42, "Interpolation error."),
        New MSG_StructureTBL(43, "Motor excitation off by STOP signal."),
        New MSG_StructureTBL(48, "Communication time out error while downloading.                 "),
        New MSG_StructureTBL(49, "Cannot ""SPD"" while S-curve driving."),
        New MSG_StructureTBL(50, "Cannot ""WTP"" because passed through specified position.          "),
        New MSG_StructureTBL(53, "Motor stop by STOP signal.                                         "),
        New MSG_StructureTBL(54, "Limit error occurred at the beginning of step 3 stage.             "),
        New MSG_StructureTBL(55, "Limit error occurred at the beginning of step 2 stage.             "),
        New MSG_StructureTBL(56, "Limit error occurred at the beginning of step 1 stage.             "),
        New MSG_StructureTBL(64, "Program label not found."),
        New MSG_StructureTBL(66, "Command rejected while STOP signal inputting."),
        New MSG_StructureTBL(67, "Select Constant speed in interpolation driving."),
        New MSG_StructureTBL(68, "Set driving speed up to 500Kpps."),
        New MSG_StructureTBL(70, "S-curve acc./dec. cannot be selected in linear interpolation driving."),
        New MSG_StructureTBL(80, "Command rejected while Step out error occurring."),
        New MSG_StructureTBL(81, "Command rejected while STOP signal inputting."),
        New MSG_StructureTBL(82, "Command rejected while STOP signal inputting."),
        New MSG_StructureTBL(83, "Select Constant speed in interpolation driving."),
        New MSG_StructureTBL(84, "Set driving speed up to 500Kpps."),
        New MSG_StructureTBL(85, "S-curve acc./dec. cannot be selected in linear interpolation driving."),
        New MSG_StructureTBL(86, "Home search cannot be executed due to +/- limit active."),
        New MSG_StructureTBL(201, "Program get failed.                            "),
        New MSG_StructureTBL(202, "Program set failed.                            "),
        New MSG_StructureTBL(203, "Configuration get failed.                      "),
        New MSG_StructureTBL(204, "Configuration set failed.                      "),
        New MSG_StructureTBL(501, "Parameter error.                               "),
        New MSG_StructureTBL(502, "Bad input.                                     "),
        New MSG_StructureTBL(503, "Out of range.                                  "),
        New MSG_StructureTBL(504, "Bad input.                                     "),
        New MSG_StructureTBL(505, "Invalid input except ""+"" or ""-"".           "),
        New MSG_StructureTBL(506, "Selection error.                               "),
        New MSG_StructureTBL(507, "Input from {0} to {1}.                         "),
        New MSG_StructureTBL(508, "Select axis.                                   "),
        New MSG_StructureTBL(509, "Out of range. Maximum: {1}                     "),
        New MSG_StructureTBL(511, "{0} changed to {1}                             "),
        New MSG_StructureTBL(512, "Input smaller value into deceleration Time.    "),
        New MSG_StructureTBL(521, "Cannot start from subroutine.                  "),
        New MSG_StructureTBL(522, "Bad input."),
        New MSG_StructureTBL(523, "Out of range."),
        New MSG_StructureTBL(531, "Program is editing. Do you save the program?    "),
        New MSG_StructureTBL(550, "No command set.                                "),
        New MSG_StructureTBL(551, "Input from 'P01' to 'P63' for program label.   "),
        New MSG_StructureTBL(552, "Input from 'S01' to 'S19' for subroutine label."),
        New MSG_StructureTBL(553, "Input from 'J01' to 'J63' for jump label.      "),
        New MSG_StructureTBL(554, "Top line of the program must have a program label. "),
        New MSG_StructureTBL(555, "No END command in program.                     "),
        New MSG_StructureTBL(556, "No program label in program.                   "),
        New MSG_StructureTBL(557, "No assigned jump label.                        "),
        New MSG_StructureTBL(558, "No assigned subroutine label.                  "),
        New MSG_StructureTBL(559, "Label is duplicate.                            "),
        New MSG_StructureTBL(560, "END command exsists in subroutine.             "),
        New MSG_StructureTBL(561, "Write RET command at end line of subroutine.   "),
        New MSG_StructureTBL(562, "Jump label is set out of this program.         "),
        New MSG_StructureTBL(563, "Subroutine nested loop is three or less.       "),
        New MSG_StructureTBL(564, "REP command nested loop is three or less.      "),
        New MSG_StructureTBL(565, "Write END command at proper line in program.   "),
        New MSG_StructureTBL(566, "Input jump label only.                         "),
        New MSG_StructureTBL(567, "Input subroutine label only.                   "),
        New MSG_StructureTBL(568, "Bad composition of ""REP-RED"".                "),
        New MSG_StructureTBL(569, "Illegal command exists.                        "),
        New MSG_StructureTBL(570, "Cannot change Unit while driving.             "),
        New MSG_StructureTBL(572, "Program check OK"),
        New MSG_StructureTBL(591, "Timeout error for sending.                     "),
        New MSG_StructureTBL(592, "Timeout error for receiving.                   "),
        New MSG_StructureTBL(681, "Program run.                                   "),
        New MSG_StructureTBL(682, "Program pause.                                 "),
        New MSG_StructureTBL(683, "Program stop.                                  "),
        New MSG_StructureTBL(691, "COM Port Framing error.                        "),
        New MSG_StructureTBL(692, "COM Port Overrun error.                        "),
        New MSG_StructureTBL(693, "COM Port Recieving buffer is full.             "),
        New MSG_StructureTBL(694, "COM Port Parity error.                         "),
        New MSG_StructureTBL(695, "COM Port Sending buffer became full.           "),
        New MSG_StructureTBL(700, """Home Search Low Speed"" and ""Home Search Offset"" are on the parameter tab."),
        New MSG_StructureTBL(701, """Pulse Scale Numeration"" and ""Pulse Scale Denomination"" affect all position data. Set them at the beginning of your system once."),
        New MSG_StructureTBL(702, "Caution"),
        New MSG_StructureTBL(800, "Cannot download while in program Run mode."),
        New MSG_StructureTBL(801, "Download configuration data because configuration data changed."),
        New MSG_StructureTBL(802, "Program in unit is unmatched." & vbCrLf & "Main Screen → File(F) → Download(D) → All"),
        New MSG_StructureTBL(803, "Error occured while downloading."),
        New MSG_StructureTBL(804, "Unit cannot accept download."),
        New MSG_StructureTBL(805, "Error occured while downloading."),
        New MSG_StructureTBL(806, "Changed configuration data will disappear." & vbCrLf & "Are you sure you want to upload?"),
        New MSG_StructureTBL(807, "Cannot download while motor rotating."),
        New MSG_StructureTBL(808, "Program empty."),
        New MSG_StructureTBL(809, "Configuration download completed."),
        New MSG_StructureTBL(810, "Program download completed."),
        New MSG_StructureTBL(811, "Factory setting completed."),
        New MSG_StructureTBL(812, "Program and configuration will become factory setting. Are you sure you want?"),
        New MSG_StructureTBL(813, "Program will be deleted. Are you sure you want?"),
        New MSG_StructureTBL(814, "Configuration will become factory setting. Are you sure you want?"),
        New MSG_StructureTBL(815, "Input unit name."),
        New MSG_StructureTBL(816, "Invalid String Value. Use half-size character only."),
        New MSG_StructureTBL(817, "Changed program will disappear. " & vbCrLf & "Are you sure you want to change Unit?"),
        New MSG_StructureTBL(818, "Changed configuration will disappear." & vbCrLf & "Are you sure you want to change Unit?"),
        New MSG_StructureTBL(819, "Changed configuration will be disappear if close." & vbCrLf & "Do you save changed configuration?"),
        New MSG_StructureTBL(820, "Unit name download completed."),
        New MSG_StructureTBL(821, "Drive speed must be higher than start speed."),
        New MSG_StructureTBL(822, "Pulse Scale Numerator and Pulse Scale Denominator affect all position data." & vbCrLf & "Do you really want to change those parameters?"),
        New MSG_StructureTBL(823, "Programs were changed." & vbCrLf & "If you download, changed programs would disappear." & vbCrLf & "Do you save programs you changed?"),
        New MSG_StructureTBL(825, "Do you save configuration?"),
        New MSG_StructureTBL(826, "Excitation OFF in Test Run." & vbCrLf & "Are you sure you want?"),
        New MSG_StructureTBL(828, "Cannot select X and Y axis at same time."),
        New MSG_StructureTBL(829, "Cannot exit MD operation tool while Speed Select 5." & vbCrLf & "Exit MD operation tool while Speed Select 1 ~ 4."),
        New MSG_StructureTBL(830, "Cannot exit MD operation tool while motor excitation off." & vbCrLf & "Exit MD operation tool while motor excitation on."),
        New MSG_StructureTBL(831, "File name too long."),
        New MSG_StructureTBL(832, "Changed configuration data will disappear." & vbCrLf & "Do you want to download the configuration data?"),
        New MSG_StructureTBL(833, "It can not be saved while in program Run mode."),
        New MSG_StructureTBL(834, "Are you sure you want to change Unit?"),
        New MSG_StructureTBL(999, "")
    }

    ''' <summary>
    ''' Every member is Shared, so an instance carries no state. The tables and lookups are reached
    ''' through the class name.
    ''' </summary>
    Public Sub New()
        ' Calls the Object constructor, which VB would also insert on its own if this line were
        ' absent. Creating an instance does not touch gMsgDispTbl. Within this class, only the
        ' Shared PopupErrorMessageTable_Creation fills that table.
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Fills gMsgDispTbl from one source table entry by entry, then writes a 999 terminator after
    ''' the last copied entry. Example: if the source holds N messages before its 999, slots 0 to
    ''' N-1 receive them and slot N receives 999, so gMsgDispTbl needs at least N+1 slots. Slots
    ''' after N keep whatever they held but are never read, because the lookups stop at the first
    ''' 999. Both lookups depend on that 999 being present in gMsgDispTbl.
    ''' </summary>
    Public Shared Sub PopupErrorMessageTable_Creation()

        ' Shared by the copy loop and the terminator write. After the loop it is the index of the
        ' first slot past the copied messages.
        Dim indx As Integer

        ' The Try spans all three branches, so an exception from any copy loop or terminator write
        ' lands in the single Catch below. The CreationEnd label sits inside this same Try block,
        ' which is what lets the GoTo in the English branch jump to it, since VB does not allow a
        ' GoTo into a Try block from outside it. indx is declared before the Try, so the one
        ' variable serves every branch.
        Try

            ' SelMode chooses the source table. It is True here, so the English branch runs and
            ' its GoTo leaves before the Japanese branches are reached.
            Dim SelMode As Boolean = True
            '　英語メッセージの追加

            If SelMode Then
                ' Copies by position, so display slot indx receives source entry indx. The source
                ' order is kept, including 510 ahead of 10.
                indx = 0
                ' The source must contain 999. Without it, indx runs past the end of the array,
                ' the IndexOutOfRangeException is caught below, and gMsgDispTbl gets no new
                ' terminator.
                While gEMsgTbl_Eng(indx).MsgNo <> 999
                    '　'メッセージ番号の設定
                    gMsgDispTbl(indx).MsgNo = gEMsgTbl_Eng(indx).MsgNo
                    '　'メッセージ本体の設定
                    gMsgDispTbl(indx).MsgStr = gEMsgTbl_Eng(indx).MsgStr

                    ' Advances the source position and the display position together. The English
                    ' set holds 148 messages before its 999, so the loop ends with indx at 148 and
                    ' slot 148 receives the terminator. gMsgDispTbl therefore needs at least 149
                    ' slots for this copy to finish without reaching the Catch.
                    indx += 1
                End While
                '　'メッセージ番号の設定
                gMsgDispTbl(indx).MsgNo = 999
                '　'メッセージ本体の設定
                gMsgDispTbl(indx).MsgStr = ""
                ' Jumps to the label just before Catch, skipping the literal-translation and
                ' Japanese-only copies.
                GoTo CreationEnd
            End If

            '　日本語/素直な直訳追加
            SelMode = False
            ' SelMode was set False on the line above, so this test is false whenever control
            ' reaches it. The Else branch, which copies gJMsgTbl_Jap, is the one that runs.
            If SelMode Then
                ' Restarts at slot 0, so this set overwrites gMsgDispTbl from the top instead of
                ' continuing after an earlier copy. The terminator then goes wherever this set's
                ' own count ends.
                indx = 0
                ' Uses the same stop rule as the English loop: it runs until the source entry
                ' numbered 999. gJMsgTbl_PJap holds 149 messages before that marker, one more than
                ' the English set because it includes 827. A copy from it needs gMsgDispTbl to
                ' hold at least 150 slots.
                While gJMsgTbl_PJap(indx).MsgNo <> 999
                    '　'メッセージ番号の設定
                    gMsgDispTbl(indx).MsgNo = gJMsgTbl_PJap(indx).MsgNo
                    '　'メッセージ本体の設定
                    gMsgDispTbl(indx).MsgStr = gJMsgTbl_PJap(indx).MsgStr

                    ' After the last message, indx is 149, which is the slot that receives 999
                    ' next. This count is one higher than the English count, so a gMsgDispTbl
                    ' holding exactly 149 slots would fail when writing the terminator at index
                    ' 149. The Catch below would then log that failure.
                    indx += 1
                End While
                '　'メッセージ番号の設定
                gMsgDispTbl(indx).MsgNo = 999
                '　'メッセージ本体の設定
                gMsgDispTbl(indx).MsgStr = ""

            Else
                '　日本語のみ表示
                indx = 0
                ' Copies gJMsgTbl_Jap, which has the same 149 numbers as the literal-translation
                ' set but leaves 30 and 36 empty. After this copy, GetPopUpMsg(36) returns "36: "
                ' and GetPopUpMsg_NoneMsgNo(36) returns "".
                While gJMsgTbl_Jap(indx).MsgNo <> 999
                    '　'メッセージ番号の設定
                    gMsgDispTbl(indx).MsgNo = gJMsgTbl_Jap(indx).MsgNo
                    '　'メッセージ本体の設定
                    gMsgDispTbl(indx).MsgStr = gJMsgTbl_Jap(indx).MsgStr

                    ' Ends with indx at 149, the slot that receives the terminator. Numbers such
                    ' as 81 and 82 carry identical text but stay separate entries in the copy, so
                    ' each is still found by its own number.
                    indx += 1
                End While
                '　'メッセージ番号の設定
                gMsgDispTbl(indx).MsgNo = 999
                '　'メッセージ本体の設定
                gMsgDispTbl(indx).MsgStr = ""
            End If


' Target of the GoTo above. Nothing runs after it, so the method ends normally.
CreationEnd:

        Catch ex As Exception
            ' Any failure here is only written to the console together with the method name. This
            ' includes gMsgDispTbl being Nothing or shorter than the source. The exception is not
            ' rethrown, so the caller cannot tell the copy stopped partway. Entries before the
            ' failing index have already been overwritten by then.
            Console.WriteLine(ex.Message + " ::" + System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' ポップアップメッセージを返す
    ''' </summary>
    ''' <param name="MsgID">ポップアップメッセージＩＤ</param>
    ''' <returns>メッセージ</returns>
    ''' <remarks></remarks>
    Public Shared Function GetPopUpMsg(ByVal MsgID As Short) As String

        ' Returned unchanged when no entry before 999 matches MsgID, so an unknown number gives ""
        ' with no "n: " prefix. Asking for 999 itself also gives "", because the loop stops before
        ' comparing the marker.
        Dim msg As String = ""
        ' The scan is linear from slot 0. With the English set copied, a lookup for 510 matches at
        ' index 8 after nine comparisons, and a lookup for 834 matches at index 147 after 148. An
        ' unknown number such as 9 is compared against all 148 messages before the 999 at index
        ' 148 ends the loop. MsgID is a Short compared numerically with each MsgNo, so 10 and 510
        ' never match each other.
        Dim indx As Integer = 0

        '===================================================================================
        '   エラー・ビジー
        '====================================================================
        While Not (gMsgDispTbl(indx).MsgNo = 999)
            '　'メッセージ番号の設定
            If gMsgDispTbl(indx).MsgNo = MsgID Then
                '　メッセージ番号数値設定
                msg = MsgID.ToString & ": " & gMsgDispTbl(indx).MsgStr
                ' The first match wins, so a number repeated later in the table is never returned.
                ' With the English set, 503 gives "503: Out of range." followed by that entry's
                ' trailing spaces, which are kept.
                Exit While
            End If
            ' If gMsgDispTbl holds no 999, the scan runs off the end and the
            ' IndexOutOfRangeException reaches the caller, since this function has no Try.
            indx += 1
        End While

        ' Placeholders such as {0} and {1} in 507, 509 and 511 come back unfilled; this function
        ' does not format them. With String.Format the text needs two arguments even for 509,
        ' which uses only {1}; with one argument it throws FormatException. Example: formatting
        ' the 507 result with 1 and 100 gives "507: Input from 1 to 100." plus padding.
        Return msg

    End Function
    ''' <summary>
    ''' ポップアップメッセージを返す
    ''' </summary>
    ''' <param name="MsgID">ポップアップメッセージＩＤ</param>
    ''' <returns>メッセージ</returns>
    ''' <remarks></remarks>
    Public Shared Function GetPopUpMsg_NoneMsgNo(ByVal MsgID As Short) As String

        ' Same scan as GetPopUpMsg but returns the bare text. An empty entry such as 18 in the
        ' English set and an unknown number both give "", so the result alone cannot tell them
        ' apart.
        Dim msg As String = ""
        ' Scans from slot 0 exactly like GetPopUpMsg, so the same number costs the same
        ' comparisons. With the English set copied, 702 matches at index 114 and returns
        ' "Caution". 802 returns its two lines joined by vbCrLf, without the "802: " prefix that
        ' GetPopUpMsg would add.
        Dim indx As Integer = 0

        '===================================================================================
        '   エラー・ビジー
        '====================================================================
        While Not (gMsgDispTbl(indx).MsgNo = 999)
            '　'メッセージ番号の設定
            If gMsgDispTbl(indx).MsgNo = MsgID Then
                '　メッセージ番号数値設定
                msg = gMsgDispTbl(indx).MsgStr
                ' The first match wins, as in GetPopUpMsg.
                Exit While
            End If
            ' Same end-of-table rule as GetPopUpMsg: without a 999 the scan throws
            ' IndexOutOfRangeException to the caller.
            indx += 1
        End While

        ' The text comes back with its trailing spaces, any vbCrLf and any unfilled {0}/{1}
        ' placeholders.
        Return msg

    End Function

End Class
