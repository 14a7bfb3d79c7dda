''' <summary>
''' Gathers the shared data shapes and fixed numeric codes used across the program. Structures carry
''' command, unit, program-row and operation settings, mostly as strings. Enums give fixed numbers
''' to modes, signal positions, grid columns, responses and message IDs. The class holds no logic or
''' state, and everything is nested, so other code refers to members as SharedEnum.Name.Member.
''' Several enums have Short or Integer bases and gaps in their numbering, so any value that is
''' stored, sent or matched elsewhere must keep the exact number listed here. InputStatus IDs such
''' as 501–570 are the same literals ShowMessage switches on.
''' </summary>
Public Class SharedEnum

    ''' <summary>
    ''' Pairs a response number with its error text, both as strings. As a Structure it is a value
    ''' type, so assigning it to another variable gives an independent copy.
    ''' </summary>
    Public Structure CMD_RspStructure
        Dim RspNo As String
        Dim ErrMsg As String
    End Structure

#Region "通信送信データ"

    ''' <summary>
    ''' Every field is a String, so numeric items such as Mode or axis data are formatted before
    ''' they are stored here and parsed when read. A new CommandValues has every field set to
    ''' Nothing, not an empty string, so checks on it must allow for Nothing.
    ''' </summary>
    Public Structure CommandValues
        Dim Mode As String               'モード（一定=1  ,台形=2 , S字=3）
        Dim Command As String             'コマンド詳細
        Dim Axis1 As String                    'AXIS1データ
        Dim Axis2 As String         'AXIS2データ
        Dim NoParam1 As String             'パラメータ番号1
        Dim NoParam2 As String             'パラメータ番号2
        Dim Values As String                'データ１ 選択モードは実行モード
        Dim PrgmLabel As String             'ラベル
        Dim PrgmJumpLabel As String				'JUMP先ラベル
        Dim PrgmRowNo As String
        Dim PrgmCommand As String
        Dim PrgmData As String
        Dim PrgmSpeed As String
        Dim PrgmTimer As String
        Dim PrgmEndP As String
        Dim PrgmEndP2 As String
    End Structure

#End Region

#Region "MSG定義"

    ''' <summary>
    ''' MsgNo is a Short, so message numbers must fit in -32768..32767; the largest InputStatus
    ''' value, 834, fits.
    ''' </summary>
    Public Structure MSG_Structure
        Dim MsgNo As Short
        Dim MsgStr As String
    End Structure

#End Region

#Region "構造体定義"

    ''' <summary>
    ''' Version is held as text, while UnitVersionModelType gives its levels as numbers 0, 20 and
    ''' 50. Comparing the two needs a numeric conversion first.
    ''' </summary>
    Public Structure Unit
        Dim Id As String
        Dim ComNo As String					            'com番号
        Dim Version As String
        Dim Axis As String
        Dim SpeedSlctNo As String                       'スピードNo
        Dim UnitName As String
    End Structure


    ''' <summary>
    ''' LabelNo is the only numeric field. The other field names match the per-axis column set of
    ''' DgvColIndex (Label, Cmd, Data, Speed, Timer, EndP, Pulse).
    ''' </summary>
    Public Structure TargetColString
        Dim LabelNo As Short                    'No
        Dim Label As String                     'ラベル
        Dim Cmd As String                       'Command
        Dim Data As String                      'データ
        Dim Speed As String                     '速度
        Dim Timer As String                     'タイマー
        Dim Endp As String                      '自モード
        Dim Pulse As String                     '速度パルス
    End Structure

#End Region

#Region "DSPプログラム状態"

    ''' <summary>
    ''' The values are 0 and 1, so an unset DspProgram variable reads as No.
    ''' </summary>
    Public Enum DspProgram
        No = 0      'プログラム書き込めない
        Yes = 1     '書込可
    End Enum

#End Region

#Region "コンボ・ラジオボタンボリューム最小/最大取得モード"
    ''' <summary>
    ''' Numbering starts at 1, so an unset GetMinMax variable holds 0 and matches neither member.
    ''' </summary>
    Public Enum GetMinMax
        Min = 1
        Max = 2
    End Enum
#End Region

#Region "選択する"
    ''' <summary>
    ''' Cancel is 0, which is also the default of an unset variable, so anything never assigned
    ''' reads as Cancel rather than Yes or No.
    ''' </summary>
    Public Enum SelectType
        Cancel = 0
        Yes = 1
        No = 2
    End Enum
#End Region

#Region "起動中ユニットバージョン処理"
    ''' <summary>
    ''' The gaps between 0, 20 and 50 mean most version numbers cast to this enum match no member,
    ''' and ToString then returns the bare digits.
    ''' </summary>
    Public Enum UnitVersionModelType
        UnitInitVersion = 0                          '初期作成バージョン
        UnitPrgFileNameRegistrationVersion = 20      'プログラムファイル名登録バージョン
        UnitPrgHPDownloadVersion = 50                'HPプログラムダウンロードバージョン
    End Enum
#End Region

#Region "軸1/2選択"
    ''' <summary>
    ''' Each value equals the axis count, so converting it to an integer gives 1 or 2 directly; an
    ''' unset variable is 0.
    ''' </summary>
    Public Enum Axis
        One = 1   ' 1軸
        Two = 2   ' 2軸
    End Enum
#End Region

#Region "オペレーション情報登録"
    ''' <summary>
    ''' Most settings come as X/Y pairs (for example PresetValueX/PresetValueY) or as an
    ''' unsuffixed/Y pair (SplitPulse/SplitPulseY). SpeedPatternCommand has a Y counterpart, but
    ''' SpeedPattern, JogMode, JogTwirlAngle and DispEncoderScale have only one field each. All
    ''' fields are strings, and a new instance starts with each one set to Nothing.
    ''' </summary>
    Public Structure OperationManagement
        Dim FileOpenFolder As String            'ファイル開くときの最後のフォルダ位置記録
        Dim HomeSearchAxisX As String           'ホームサーチ軸
        Dim HomeSearchAxisY As String
        Dim SpeedPattern As String                'スピードパターン選択値
        Dim SpeedPatternCommand As String          'スピードパターン選択コマンド
        Dim SpeedPatternCommandY As String         'スピードパターン選択コマンド　AXIS２
        Dim JogMode As String                   'JogMode
        Dim JogTwirlAngle As String
        Dim PresetValueX As String              'プリセットデータX軸
        Dim PresetValueY As String              'プリセットデータY軸
        Dim Speed5ValueX As String                'Speed5速度
        Dim Speed5ValueY As String
        Dim Speed5RateX As String                 'Speed5　加減速率
        Dim Speed5RateY As String                 'Speed5　加減速率Y
        Dim DispEncoderScale As String                              '表示位置
        Dim SplitPulse As String                  '分割パルス
        Dim SplitPulseY As String                 '分割パルスY
        Dim PositionUnit As String                '表示単位
        Dim PositionUnitY As String                '表示単位Y
        Dim PulseScalePitchX As String            'パルススケール
        Dim PulseScalePitchY As String            'パルススケールY
        Dim EncoderScaleCountX As String          'エンコーダスケール
        Dim EncoderScaleCountY As String          'エンコーダスケールY
        Dim JogInvertX As String                  'ジョグ方向
        Dim JogInvertY As String                  'ジョグ方向Y
    End Structure

#End Region

#Region "コマンドCode"
    ''' <summary>
    ''' The values 1 and 2 match Axis.One and Axis.Two, so the two enums convert between each other
    ''' by number.
    ''' </summary>
    Public Enum ExecMode As Short
        AnAxis = 1
        TwoAxes = 2
    End Enum

    ''' <summary>
    ''' The members run 1 through 5 with no gaps and have no zero member, so an unset RunMode
    ''' matches none of them.
    ''' </summary>
    Public Enum RunMode As Short
        Run = 1
        StepRun = 2
        Pause = 3
        NoRun = 4
        ManualJogMode = 5   '手動ジョグ
    End Enum


    ''' <summary>
    ''' None is 0, so an unset SpeedMode is None. The trapezoid members occupy 2–4 and the S-curve
    ''' members 5–6, so each family is a contiguous range; for example, Trapezoid3 is 4 and SCurve1
    ''' is 5.
    ''' </summary>
    Public Enum SpeedMode As Short
        None = 0
        Constant = 1
        Trapezoid1 = 2
        Trapezoid2 = 3
        Trapezoid3 = 4
        SCurve1 = 5
        SCurve2 = 6
    End Enum


    ''' <summary>
    ''' None is 0, so an unset JogMode means no jog type.
    ''' </summary>
    Public Enum JogMode As Short
        None = 0
        Scan = 1
        Continuous = 2
        Preset = 3
    End Enum

#End Region

#Region "速度計算項目"
    ''' <summary>
    ''' Values 1–8 cover the calculated items, then the Check members start at 11. Nine and ten are
    ''' unnamed, so a loop from 1 to 13 would hit two values with no member.
    ''' </summary>
    Public Enum CalculateSpeed As Short
        StartSpeed = 1                  '起動速度
        DriveSpeed = 2                  '駆動速度
        AccelerationTime = 3            '加速時間
        DecelerationTime = 4            '減速時間
        AccelerationIncrease = 5
        DecelerationIncrease = 6
        AccelerationRate = 7            '加速率
        DecelerationRate = 8            '減速率
        CheckDecelerationRate = 11
        CheckAccelerationTime = 12
        CheckDecelerationTime = 13
    End Enum
#End Region

#Region "LED ON/OFF 定義"
    ''' <summary>
    ''' On is wrapped in brackets because it is a Visual Basic keyword; callers write Signal.On
    ''' without them.
    ''' </summary>
    Public Enum Signal
        Off = 0
        [On] = 1
    End Enum
#End Region

#Region "スピード全てパターン 1~5"

    ''' <summary>
    ''' The five patterns map one-to-one onto 1–5, and there is no zero member.
    ''' </summary>
    Public Enum SpeedPattern As Short
        One = 1     'パターン１
        Two = 2     'パターン2
        Three = 3   'パターン3
        Four = 4    'パターン4
        Five = 5    'パターン5
    End Enum


#End Region

#Region "データカラムインデクス"
    ''' <summary>
    ''' Columns 0–6 belong to X and 7–13 repeat the same order for Y, so each Y index equals its X
    ''' index plus 7. For example, CmdX 1 gives CmdY 8, and DataPulseX 6 gives DataPulseY 13. Label
    ''' has no X suffix but plays the X role at index 0.
    ''' </summary>
    Public Enum DgvColIndex As Short
        Label = 0           'X ラベル
        CmdX = 1            'コマンドX
        DataX = 2           'データX
        SpeedX = 3          '速度X
        TimerX = 4          'タイマーX
        EndPX = 5           '自己モードX
        DataPulseX = 6      'パルス表示X
        LabelY = 7          'Y ラベル
        CmdY = 8            'コマンドY
        DataY = 9           'データY
        SpeedY = 10         '速度Y
        TimerY = 11         'タイマーY
        EndPY = 12          '自己モードY
        DataPulseY = 13     'パルス表示Y
    End Enum


#End Region

#Region "信号位置列挙体 BA5230D DSP7016L/04投入対応に伴う列挙体の変更"

    'Out信号位置
    Public Enum OutSignalIndex
        ''' <summary>
        ''' Indexes 0–7 interleave X and Y items in pairs (Out0, Out1, Drive, Error). XPower and the
        ''' two drive errors follow at 8–10.
        ''' </summary>
        XOut0 = 0
        XOut1 = 1
        YOut0 = 2
        YOut1 = 3
        XDrive = 4
        YDrive = 5
        XError = 6
        YError = 7
        XPower = 8
        XDriveError = 9
        YDriveError = 10
    End Enum


    'IN信号位置
    Public Enum InSignalPos
        ''' <summary>
        ''' Positions count down one per member, from Zp at 15 to Emg at 6; 0–5 have no member.
        ''' </summary>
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


    'CTRL信号位置
    Public Enum CtrlSignalPos
        ''' <summary>
        ''' Pgsel0 through Pgsel5 occupy 12 down to 7, so Pgseln equals 12 minus n; for example,
        ''' Pgsel3 is 9. Below Mode1 at 5, only Y at 1 and X at 0 are named, leaving 2–4 unnamed.
        ''' </summary>
        Home = 15
        Start = 14
        [Stop] = 13
        Pgsel0 = 12
        Pgsel1 = 11
        Pgsel2 = 10
        Pgsel3 = 9
        Pgsel4 = 8
        Pgsel5 = 7
        Mode0 = 6
        Mode1 = 5
        Y = 1
        X = 0
    End Enum


#End Region

#Region "位置データ"
    ''' <summary>
    ''' Pulse is 1 here and also in PositionUnit, so both enums give the same number for their pulse
    ''' member.
    ''' </summary>
    Public Enum GetPosDataMode
        Pulse = 1
        Disp = 2
    End Enum

    Public Enum PositionMode
        Actual = 1
        Logical = 2
    End Enum

    ''' <summary>
    ''' The units run 1–4 with no zero member, so an unset PositionUnit matches none of them.
    ''' </summary>
    Public Enum PositionUnit
        Pulse = 1
        mm = 2
        um = 3
        inch = 4
    End Enum
#End Region

#Region "RETURN CODE値"
    ''' <summary>
    ''' OK is 0, so an uninitialized ReturnCode reads as OK. NA is 9, which leaves 2–8 unnamed.
    ''' </summary>
    Public Enum ReturnCode As Short
        OK = 0
        NG = 1
        NA = 9
    End Enum
#End Region

#Region "入力ステータス情報"
    ''' <summary>
    ''' One Short enum mixes several number ranges: device response codes from 1 to 86 plus 224,
    ''' retrieval failures 201–204, input and program messages 501–572, send and receive failures
    ''' 591–592, program states 681–683, port errors 691–695, guidance 700–702 and cautions 800–834.
    ''' Members are not listed in numeric order, because 16–70 follow 86.
    ''' </summary>
    Public Enum InputStatus As Short

        ''' <summary>
        ''' Ok is 0, so an unset InputStatus reads as Ok.
        ''' </summary>
        Ok = 0
        Error1Res = 1                           'エラーコード1(入力用)⇒使用されない
        Error2ResPrgmStop = 2                   'エラーコード2(入力用)⇒プログラムが駆動中
        Error3ResRefuse = 3                     'エラーコード3(入力用)⇒モードが選択ができない
        Error4ResRun = 4                        'エラーコード4(入力用)⇒モードが実行中
        Error5ResRunStop = 5                    'エラーコード5(入力用)⇒実行開始時停止信号入力中
        Error6ResParam = 6                      'エラーコード6(入力用)⇒パラメータが0以下
        Error7ResStop = 7                       'エラーコード7(入力用)⇒実行中に停止信号の動作によって停止
        Error8ResPrgmRun = 8                    'エラーコード8(入力用)⇒プログラム実行中受付不可
        Error9ResCommand = 9                    'エラーコード9(入力用)⇒指定コードが存在しない
        Error10ResEepRomWrite = 10              'エラーコード10(入力用)⇒EEPデータ書き込みコード設定エラー
        Error11ResEepRomRead = 11               'エラーコード11(入力用)⇒EEPデータ読込みコードエラー
        Error12ResNoPrgm = 12                   'エラーコード12(入力用)⇒EEPプログラムが存在しない
        Error13ResAck = 13                      'エラーコード13(入力用)⇒ACK支持エラー
        Error14ResScurve = 14                   'エラーコード14(入力用)⇒S字処理中にもう一度S字処理のコードが送られた
        Error15ResMotorFreeNG = 15              'エラーコード15(入力用)⇒HOME時にMOTOR強制停止中
        Error80ResStepOutError = 80             'エラーコード80(入力用)⇒DSP_INT_ERROR_2
        Error81ResStopSignal = 81               'エラーコード81(入力用)⇒停止時に停止信号をOFFにしてください。
        Error82ResStopSignalON = 82             'エラーコード82(入力用)⇒停止信号ONエラー
        Error83ResINTERPOLATION_DV_CMODE_ERR = 83       'エラーコード83(入力用)⇒補間実行時に一定モードの実行はできない
        Error84ResINTERPOLATION_DV_SPEED_OVER = 84      'エラーコード84(入力用)⇒補間実行時にマニュアルスピードを使うことはできない
        Error85ResINTERPOLATION_DV_SMODE_ERR = 85       'エラーコード85(入力用)⇒補間実行時にモードはS字にはならない
        ''' <summary>
        ''' This member shares the value 86 with Error86ResEHOM_HLMT_SIG_NG further down. The two
        ''' compare equal, and converting 86 back to a name may return either one.
        ''' </summary>
        Error86ResHOM_HLMT_SIG_NG = 86          'エラーコード86(入力用)⇒原点信号SW
        '============================'
        'RespEvent
        '@Return 009で返される
        '============================'
        Error16ResEStepOut = 16                 'エラーコード16(入力用)
        Error17ResEWtpDriveStop = 17            'エラーコード17(入力用)
        Error18ResEPjpDriveStop = 18            'エラーコード18(入力用)⇒エラーコード18JMP命令エラー
        Error19ResEStopSignalDriveStop = 19     'エラーコード19(入力用)⇒停止時に停止信号がONです。RESET後に解除してください。
        Error20ResEDrive = 20                   'エラーコード20(入力用)⇒RESET押してください
        Error21ResEFirm = 21                    'エラーコード21(入力用)⇒EEP書き込みはできません。ファームウェアを確認してください。
        Error22ResEParam = 22                   'エラーコード22(入力用)⇒5番モードパラメーター1番以上255番以下
        Error23ResEDriveStop = 23               'エラーコード23(入力用)⇒実行中は実行コマンドが処理できない。まず停止してください。
        Error24ResEJumpLabel = 24               'エラーコード24(入力用)⇒JMPラベル指定エラー
        Error25ResEIjpPort = 25                 'エラーコード25(入力用)⇒IJP命令エラー
        Error26ResEEepWrite = 26                'エラーコード26(入力用)⇒EEPデータ書き込みコード設定エラー
        Error27ResEEepRead = 27                 'エラーコード27(入力用)⇒EEPデータ読込みコードエラー
        Error28ResETiered = 28                  'エラーコード28(入力用)⇒32/128の行追加を確認してください。
        Error29ResERunStop = 29                 'エラーコード29(入力用)⇒ACK支持エラー
        Error30ResEPrgmOk = 30                  'エラーコード30(入力用)⇒ENP転送完了
        Error31ResEPrgmNg = 31                  'エラーコード31(入力用)⇒PRGプログラムラベルエラー
        Error32ComSoftLimitPlus = 32            'エラーコード32(入力用)⇒ソフトリミットプラス停止検知
        Error33ComSoftLimitMinus = 33           'エラーコード33(入力用)⇒ソフトリミットマイナス停止検知
        Error34ComHardLimitPlus = 34            'エラーコード34(入力用)⇒ハードリミットプラス検知
        Error35ComHardLimitMinus = 35           'エラーコード35(入力用)⇒ハードリミットマイナス検知
        Error36ComAlarm = 36                    'エラーコード36(入力用)⇒ALML信号検知
        Error37ComEmg = 37                      'エラーコード37(入力用)⇒EMG信号検知
        Error38ComHome = 38                     'エラーコード38(入力用)⇒HOME信号検知
        Error39ResEMotorOFF = 39                'エラーコード39(入力用)⇒モータがフリーになって受けたコマンドの実行ができません。
        Error41ResEInterpolationErr = 41        'エラーコード41(入力用)
        Error42ResEInterpolationErrDn = 42      'エラーコード42(入力用)
        Error43ResEMotorMagneticExcitation_OFF = 43  'エラーコード43(入力用)
        Error48ResETimeOut = 48                 'エラーコード48(入力用)⇒LOW速度から高速のS字運転開始速度まで起動時間が60秒過ぎてTIMEr限界に達し、S字処理に移れません
        Error49ResESpdScurve = 49               'エラーコード49(入力用)⇒S字処理中にもう一度S字処理のコードが送られた
        Error50ResEWtePassed = 50               'エラーコード50(入力用)⇒PRGプログラム拡張
        Error53ResEStopMotor = 53               'エラーコード53(入力用)⇒HOME駆動中モーターストップ信号が入ったため駆動を停止する。
        Error54ResEHomeStep3Limit = 54          'エラーコード54(入力用)⇒LMTP/LMTM検出による駆動停止(起動時）
        Error55ResEHomeStep2Limit = 55          'エラーコード55(入力用)⇒LMTP/LMTM検出による駆動停止(スキャン駆動)
        Error56ResEHomeStep1Limit = 56          'エラーコード56(入力用)⇒LMTP/LMTM検出による駆動停止(低設定速度)
        Error64ResEPIF_NoPrgm = 64              'エラーコード64(入力用)⇒IJP命令によるプログラムチェックNG
        Error66ResEStopSignalON = 66            'エラーコード66(入力用)⇒停止時に停止信号がONのままです
        Error67ResEInterpolationDvCModeErr = 67             'エラーコード67⇒補間実行時に一定モードの実行はできない
        Error68ResEInterpolationDvSpeedOver = 68            'エラーコード68⇒補間実行時にマニュアルスピードを使うことはできない
        Error70ResEInterpolationDvSModeErr = 70             'エラーコード70⇒補間実行時にモードはS字にはならない
        Error86ResEHOM_HLMT_SIG_NG = 86         'エラーコード86⇒HLMT/ALML/EMG
        '============================'
        'HLMT/ALML/EMG
        '@Return 009で返される
        '============================'
        ErrorResEEmgLmtAlarmRunStop = 224       '0E0H⇒HLMT/ALML/EMG 信号入力にて停止します。
        ''' <summary>
        ''' GetMessage and GetMessageEventError append the caller's text in parentheses for 201–204,
        ''' but only when that text is not empty.
        ''' </summary>
        ProgramGetError201 = 201                'エラーメッセージ201(入力用)⇒製品プログラム取得に失敗し、IF情報を設定できません
        ProgramSetError202 = 202                'エラーメッセージ202(入力用)⇒プログラムダウンロードに失敗しました
        ParameterGetError203 = 203              'エラーメッセージ203(入力用)
        ParameterSetError204 = 204              'エラーメッセージ204(入力用)
        ''' <summary>
        ''' ShowMessageBox has a case for every number from 501 through 512. Among those, only 507,
        ''' 509 and 511 have placeholders filled in.
        ''' </summary>
        ParameterError = 501                    'エラーメッセージ501⇒パラメータが正しくありません。
        NumericError = 502                      'エラーメッセージ502⇒数値を入力してください。
        RangeError = 503                        'エラーメッセージ503⇒許容范囲外です
        MandatoryStringError = 504              'エラーメッセージ504⇒必ずラベル、コマンド、データ、速度・エンドPを入力してください
        DirectionError = 505                    'エラーメッセージ505⇒Cut/Creaseは全で－方向です。＋方向の設定はできません。
        SelectItemError = 506                   'エラーメッセージ506⇒選択項目をチェックしてください。
        ''' <summary>
        ''' Unlike RangeError (503), 507 has both {0} and {1} replaced with caller values when it is
        ''' shown.
        ''' </summary>
        RangeError2 = 507                       'エラーメッセージ507⇒許容範囲外です。
        SelectAxis_508 = 508                    'エラーメッセージ508⇒選択軸をチェックしてください
        ''' <summary>
        ''' In ShowMessageBox only the {1} placeholder of 509 is replaced.
        ''' </summary>
        RangeError3 = 509                       'エラーメッセージ509⇒許容範囲外です。
        ProgramCommandError_510 = 510           'エラーメッセージ510(入力用)
        ''' <summary>
        ''' ShowMessageBox and both GetMessage functions fill this message's {0} and {1}
        ''' placeholders from the caller's two strings.
        ''' </summary>
        RoundNumber = 511                      'エラーメッセージ511⇒１回転に必要なパルス数は 99999 が最大値になります。及び必要な数字文字を打ってください。
        SmallDecelTime = 512                    'エラーメッセージ512⇒減速時間が短すぎます
        NoSubExecute_521 = 521                  'エラーメッセージ521⇒このSUBコマンドを無視して進む
        ConfigSpeedNumericError = 522           'エラーメッセージ522⇒数値のみで記入してください
        ConfigSpeeRangeError = 523              'エラーメッセージ523⇒数値が範囲外です
        ''' <summary>
        ''' ShowMessageBox has no case for 531 or 572, so passing either one there shows its
        ''' "Message Unregistered" fallback text instead of the table record.
        ''' </summary>
        ConfirmSaveData = 531                   'エラーメッセージ531⇒データを保存も設定も行いません
        NoPrgmCommand = 550                     'エラーメッセージ550⇒指定されたコマンドコードがありません
        PLabelInputError = 551                  'エラーメッセージ551⇒指定されたラベルがありません
        SLabelInputError = 552                  'エラーメッセージ552(入力用)⇒指定されたサブコマンドラベルがありません
        JLabelInputError = 553                  'エラーメッセージ553⇒JMP・JLP・JNEコマンドを入力するとき、ラベルを入力してください
        FirstRowNoLabelError = 554              'エラーメッセージ554(入力用)
        NoEndCommand = 555                     'エラーメッセージ555⇒END命令（3555)がありません
        NoPrgmLabel = 556                      'エラーメッセージ556⇒PRGコマンドで入力されたラベルがありません
        NoJmpLabel = 557                       'エラーメッセージ557⇒IJP命令で入力されたJumpラベルがありません
        NoSubLabel = 558                       'エラーメッセージ558⇒SUBコマンドで入力されたラベルがありません
        LabelDuplicate = 559                   'エラーメッセージ559(入力用)
        EndInSubLabel = 560                    'エラーメッセージ560(入力用)
        NoRetInSubLabel = 561                  'エラーメッセージ561(入力用)
        NoJmpLabelInMyLabel = 562              'エラーメッセージ562(入力用)
        SubLevelError = 563                    'エラーメッセージ563(入力用)
        RepLevelError = 564                    'エラーメッセージ564(入力用)
        EndCommandLastRow = 565                'エラーメッセージ565(入力用)
        JmpCommandLabel = 566                  'エラーメッセージ566(入力用)
        SubCommandLabel = 567                  'エラーメッセージ567(入力用)
        RepRedCount_568 = 568                  'エラーメッセージ568(入力用)
        InputCommandError = 569                'エラーメッセージ⇒コマンドが１１０か１１１になっていない行がある
        NoChangedUnitDrive = 570               'エラーメッセージ570(入力用)⇒駆動中にユニット変更できません
        ProgramCheckOK = 572                   'エラーメッセージ572⇒プログラムチェックOK
        NoSendResponse = 591                   'エラーメッセージ591(入力用)⇒命令送信できない⇒一端電源OFF→ON確認してください。
        NoReceiveResponse = 592                'エラーメッセージ592(入力用)⇒応答確認できない⇒一端電源OFF→ON確認してください。
        ProgramExecution = 681                 'エラーメッセージ681⇒プログラミングエラー。RESETを押してください
        ProgramPause = 682                     'エラーメッセージ682⇒プログラムが停止しました。RESETを押してください。
        ProgramStop = 683                      'エラーメッセージ683⇒プログラムが停止しました。RESETを押してください。
        ''' <summary>
        ''' The five serial port errors take consecutive numbers from 691 to 695.
        ''' </summary>
        ErrorPortFrame = 691                   'ポートエラー⇒フレーミングエラー
        ErrorPortOverrun = 692                 'ポートエラー⇒Overrunエラー
        ErrorPortRXOver = 693                  'ポートエラー⇒RXオーバー
        ErrorPortRXParity = 694                'ポートエラー⇒Parityエラー
        ErrorPortTXFull = 695                  'ポートエラー⇒TXフルエラー
        GuidanceMessage_Home = 700             'ガイダンス情報 HOME開始メッセージ
        GuidanceMessage_PulseScale = 701       'ガイダンス情報 Pulse Scale実行メッセージ
        GuidanceMessage_Caution = 702          'ガイダンス情報 注意Message
        ''' <summary>
        ''' The caution messages run without gaps from 800 to 834.
        ''' </summary>
        CautionsMessage_800 = 800               'アラームメッセージ 入出力がOFF
        CautionsMessage_801 = 801               'アラームメッセージ SOFT放置検知
        CautionsMessage_802 = 802               '<IN0/1><Home>同時ON
        CautionsMessage_803 = 803               '<Home>ON継続
        CautionsMessage_804 = 804               '<ZP>未検知
        CautionsMessage_805 = 805               'SOFTリミットマイナス突入
        CautionsMessage_806 = 806               'SOFTリミットプラス突入
        CautionsMessage_807 = 807               '異常多発検知
        CautionsMessage_808 = 808               'ソフトリミットマイナスON
        CautionsMessage_809 = 809               'ソフトリミットプラスON
        CautionsMessage_810 = 810               'HARD放置検知
        CautionsMessage_811 = 811               'HARDリミットマイナス突入
        CautionsMessage_812 = 812               'HARDリミットプラス突入
        CautionsMessage_813 = 813               'メカトラブル検知
        CautionsMessage_814 = 814               'HARDリミットマイナスON
        CautionsMessage_815 = 815               'HARDリミットプラスON
        CautionsMessage_816 = 816               'ALML放置検知
        CautionsMessage_817 = 817               'ALMLON
        CautionsMessage_818 = 818               'LMTP/HLMT検知
        CautionsMessage_819 = 819               'LMTM/HLMT検知
        CautionsMessage_820 = 820               'EMG 放置検知
        CautionsMessage_821 = 821               'EMGリミットON
        CautionsMessage_822 = 822               'LMTP/HLMT検知
        CautionsMessage_823 = 823               'LMTM/HLMT検知
        CautionsMessage_824 = 824               'LMTP/LMTM二重検出--ON
        CautionsMessage_825 = 825               '二重検知― 一発目発生元 LMTM
        CautionsMessage_826 = 826               '二重検知― 一発目発生元 LMTP
        CautionsMessage_827 = 827               'ACK支持エラーを検知しました。確認してください。
        CautionsMessage_828 = 828               '変更は一定モードのみ行ってください
        CautionsMessage_829 = 829               'プログラム実行中にRESET押してください
        CautionsMessage_830 = 830               '強制停止信号を解除してください
        CautionsMessage_831 = 831               'そのモードを再度確認しください
        CautionsMessage_832 = 832               '確認してください
        CautionsMessage_833 = 833               '端子が接続されていることを確認してください
        CautionsMessage_834 = 834               '未定義のアドレスにアクセス

    End Enum

#End Region

#Region "ON/OFF定義"

    ''' <summary>
    ''' Disable is 0, so an unset ConfigOnOff is Disable.
    ''' </summary>
    Public Enum ConfigOnOff As Short
        Disable = 0
        Enable = 1
    End Enum

#End Region

#Region "ThreadMode"
    Public Enum ThreadMode
        Main = 0
        Thread = 1
    End Enum


    'Command Timer保存
    Public Enum TimerClassNum
        ''' <summary>
        ''' The members run 0–2 without gaps, so they can index a three-element array directly.
        ''' </summary>
        Spg = 0
        Rlp = 1
        Rrp = 2
    End Enum

#End Region

#Region "ExecMode"
    'ExecMode
    Public Enum SpdExecMode
        ''' <summary>
        ''' None is 0. X movement takes 1–2, Y movement 3–4, and the two Enter actions 5–6.
        ''' </summary>
        None = 0
        PlusX = 1
        MinusX = 2
        PlusY = 3
        MinusY = 4
        EnterX = 5
        EnterY = 6
    End Enum
#End Region

#Region "Program管理"
    ''' <summary>
    ''' The numbering starts at 1, so an unset FileSaveMode is neither Save nor SaveAs.
    ''' </summary>
    Public Enum FileSaveMode
        ''' <summary>上書き保存</summary>
        Save = 1
        ''' <summary>名前を付けて保存</summary>
        SaveAs = 2
    End Enum

    ''' <summary>
    ''' Check is 0, so an unset mode only checks and does not download.
    ''' </summary>
    Public Enum ProgramCheckMode
        Check = 0           'チェックのみ
        Download = 1        'ダウンロード
    End Enum

#End Region

#Region "ステータス"
    Public Enum DriveStatus
        Blue = 0    '駆動中+X
        Red = 1     '駆動中+Y
        Gray = 2    '駆動中－X
    End Enum

#End Region

#Region "コンフィグ位置選択"
    ''' <summary>
    ''' The tabs run 0–5 without gaps, so each value can serve as a zero-based position.
    ''' </summary>
    Public Enum ConfigTab

        Mode = 0                'モード
        Speed = 1               '速度
        Parameter = 2           'パラメータ
        HomeSearChMode = 3      'ホームサーチモード
        SplitPulse = 4          '分割パルス
        UnitName = 5            'ユニット名
    End Enum

#End Region

#Region "表示対象モード"
    ''' <summary>
    ''' This enum has no access modifier, and an enum nested in a class defaults to Public in Visual
    ''' Basic.
    ''' </summary>
    Enum ShowProgramFrom
        File = 1    'ファイルからデータを読込ませる
        Unit = 2    'ユニットからデータを読込ませる
    End Enum
#End Region

#Region "MessageMode"
    Enum MessageMode
        Cancel = 1      '取消し
        No = 2          '戻る
        File = 3        'ファイルに対す設きメッセージ
    End Enum
#End Region

#Region "LabelNo　to ProgramMode"
    ''' <summary>
    ''' Boot is 0, so an unset ProgramMode reads as Boot.
    ''' </summary>
    Public Enum ProgramMode As Short
        Boot = 0            '起動時
        Run = 1
        Edit = 2
        Direct = 3          '直接入力
    End Enum
#End Region

#Region "SPEED PLUS Position"
    ''' <summary>
    ''' The sides run clockwise, starting with Upper at 1 and ending with Left at 4.
    ''' </summary>
    Public Enum XPlusPosition As Short
        Upper = 1  '上
        Right = 2  '右
        Lower = 3  '下
        Left = 4   '左
    End Enum
#End Region

#Region "Response"
    ''' <summary>
    ''' Each Menu_ member equals its plain counterpart plus 10; for example, ProgramGet 3 becomes
    ''' Menu_ProgramGet 13.
    ''' </summary>
    Enum Response
        None = 0
        ConfigurationGet = 1
        ConfigurationSet = 2
        ProgramGet = 3
        ProgramSet = 4
        Menu_ConfigurationGet = 11
        Menu_ConfigurationSet = 12
        Menu_ProgramGet = 13
        Menu_ProgramSet = 14
    End Enum
#End Region

#Region "EEPROM Response"
    Public Enum EepRomResponse
        AcceptOk = 1        '受領完了
        AcceptNg = 2        '受領エラー
        ResultOk = 3        '実行完了
        ResultNg = 4        '実行エラー
        Ack = 5             'ACK
    End Enum
#End Region

#Region "IPJポート番号"

    ''' <summary>
    ''' Ports 1–3 use 0–5 in pairs, with the even value for pulse and the odd value for data, so
    ''' port n uses 2(n−1) for pulse and 2(n−1)+1 for data; for example, port 3 data is 5. The
    ''' values 6–9 have no member.
    ''' </summary>
    Public Enum IjpPortNo As Integer
        No00 = 0        'ポート1(パルス)
        No01 = 1        'ポート1(データ)
        No02 = 2        'ポート2(パルス)
        No03 = 3        'ポート2(データ)
        No04 = 4        'ポート3(パルス)
        No05 = 5        'ポート3(データ)
        No10 = 10
        No11 = 11
        No12 = 12
        No13 = 13
        No14 = 14
        No15 = 15
    End Enum

#End Region

#Region "範囲エラー種別"
    Public Enum RangeErrorMode
        Error1 = 1
        Error2 = 2
    End Enum
#End Region

#Region "検知入力状態"
    ''' <summary>
    ''' Each step up in value adds one more scale type, from 0 for encoder only to 2 for encoder
    ''' plus both scales.
    ''' </summary>
    Public Enum IndicateEncoder
        Enocder = 0
        EncoderEScale = 1
        EncoderEScalePScale = 2
    End Enum
#End Region

    'ユニット情報使用者表示制御
#Region "EVENT制御用Connect/NoConnect"
    ''' <summary>
    ''' Connected states fall in 0–8 and not-connected states in 20–22, so a value below 20 always
    ''' means connected.
    ''' </summary>
    Enum ActionContition
        Connect = 0
        ConnectNoPrgm = 1
        ConnectNoPrgmNoDrive = 2
        ConnectNoPrgmDrive = 3
        ConnectPrgm = 4
        ConnectPrgmNoDrive = 5
        ConnectPrgmDrive = 6
        ConnectDrive = 7
        ConnectNoDrive = 8
        NoConnect = 20
        NoConnectNoprgmNoDrive = 21
        NoConnectNoprgmDrive = 22

    End Enum

#End Region

#Region "入力チェック結果"
    ''' <summary>
    ''' The only member is 9, so any other result code cast to this enum has no name.
    ''' </summary>
    Public Enum CheckNumericValueCode
        AllInputSuccessful = 9  '変更なし
    End Enum
#End Region

#Region "メッセージボタン"
    ''' <summary>
    ''' FrmMessage.PushButton: 1 = キャンセル（戻る）, 2 = 保存しない, 3 = 保存する
    ''' </summary>
    Public Enum PopUpButtonDefine
        ''' <summary>
        ''' The three buttons take 1–3, and an unset value of 0 matches none of them.
        ''' </summary>
        PushButtonNo = 1
        PushButtonCancel = 2
        PushButtonYes = 3
    End Enum
#End Region

#Region "ジョグ位置編集"
    Public Enum eJogPositionEditSelect
        edit = 1
    End Enum
#End Region

#Region "Apply処理"
    ''' <summary>
    ''' None is 0, so an unset ApplyMode means no apply action.
    ''' </summary>
    Enum ApplyMode
        None = 0
        Apply = 1
        Ok = 2
    End Enum
#End Region

#Region "UnitのTextBtn背景色使用情報取得"
    ''' <summary>
    ''' Custom uses &amp;H63S, the Short literal for 99, so 7–98 are unnamed and None (0) is what an
    ''' unset variable holds.
    ''' </summary>
    Public Enum BtnColorPattern As Short
        None = 0        'DB未登録
        Red = 1
        Blue = 2
        Green = 3
        Orange = 4
        Yellow = 5
        Gray = 6
        Custom = &H63S

    End Enum
#End Region

End Class
