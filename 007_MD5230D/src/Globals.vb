' Holds the process-wide state and fixed vocabulary of a two-axis (X and Y) motor-drive operation
' tool. It covers per-axis configuration values, command mnemonics and two-character response
' codes, value ranges for checking parameters, and names for grid columns and saved settings.
' Every member is Shared or Const, so there is one copy per process and any form or module can
' read or overwrite a field with no locking here. The configuration fields follow a group prefix
' (Mod, Prm, Hom, Dsd, Spd), then an item, then an axis suffix, and they line up in order with the
' CmdConf group and item codes further down. Fields with no initializer start at zero, False or
' Nothing, so a port, table, list or array is absent until some other code assigns it.
Option Strict On

''' <summary>
''' There is no instance state: Const members are implicitly Shared and every other member is
''' declared Shared, so callers use Globals.Name directly.
''' </summary>
Public Class Globals

#Region "Language"
    ''' <summary>
    ''' The three language codes differ in case-sensitive text ("Jpn" and "PJpn"), so comparisons
    ''' must use the exact strings.
    ''' </summary>
    Public Const Jpn_Language As String = "Jpn"
    Public Const PJpn_Language As String = "PJpn"
    Public Const Eng_Language As String = "Eng"
    ''' <summary>
    ''' Language is a Const, not a Shared field, so it is fixed at build time to the English code;
    ''' switching the language means editing this line and rebuilding, not assigning at run time.
    ''' </summary>
    Public Const Language As String = Eng_Language
#End Region


#Region "Configuration(X軸)"

    ''' <summary>
    ''' The thirteen Mod fields per axis appear in the same order as the CmdConfMod item codes "0"
    ''' to "C". For example, ModRunCurrentX pairs with "0" and ModStepOutDetectingTimingX with "C",
    ''' which is index 12 and equals CmdConfModMax.
    ''' </summary>
    Public Shared ModRunCurrentX As Short
    Public Shared ModRestCurrentX As Short
    Public Shared ModStepResolutionX As Short
    Public Shared ModAutoCurrentReductionX As Short
    Public Shared ModHardwareLimitStopModeX As Short
    Public Shared ModHardwareLimitActiveLevelX As Short
    Public Shared ModSoftwareLimitEnableX As Short
    Public Shared ModSoftwareLimitStopModeX As Short
    Public Shared ModEndPulseX As Short
    Public Shared ModPowerOnHomeSearchStartX As Short
    Public Shared ModPowerOnProgramStartX As Short
    Public Shared ModStepOutDetectionX As Short
    Public Shared ModStepOutDetectingTimingX As Short

    ''' <summary>
    ''' The thirteen Prm fields follow the CmdConfPrm item codes "0" to "C" in order, from
    ''' PostTimer1 ("0") through HomeSearchLowSpeed ("C").
    ''' </summary>
    Public Shared PrmPostTimer1X As Integer
    Public Shared PrmPostTimer2X As Integer
    Public Shared PrmPostTimer3X As Integer
    Public Shared PrmHomeSearchOffsetX As Integer
    Public Shared PrmSoftwareLimitPlusX As Integer
    Public Shared PrmSoftwareLimitMinusX As Integer
    Public Shared PrmEndPulseWidthX As Integer
    ''' <summary>
    ''' The pulse-scale pair is typed Long and starts at 1/1, so the ratio is 1 and the denominator
    ''' is not zero before a real value is assigned. The allowed range is
    ''' CmdConfPrmPulseScaleMinValue to CmdConfPrmPulseScaleMaxValue, which is 1 to Int32.MaxValue.
    ''' </summary>
    Public Shared PrmPulseScaleNumerationX As Long = 1
    Public Shared PrmPulseScaleDenominationX As Long = 1
    ''' <summary>
    ''' The encoder-scale pair is Integer rather than Long, unlike the pulse-scale pair. It also
    ''' starts at 1/1, so the denominator is not zero before a value is assigned.
    ''' </summary>
    Public Shared PrmEncoderScaleNumerationX As Integer = 1
    Public Shared PrmEncoderScaleDenominationX As Integer = 1
    Public Shared PrmStepOutDifferentialX As Integer
    Public Shared PrmHomeSearchLowSpeedX As Integer

    ''' <summary>
    ''' The eleven Hom fields follow the CmdConfHom item codes "0" to "9" and then "B". The field
    ''' spelled HomSenserSignalX pairs with the constant CmdConfHomSensorSignal, so a text search
    ''' for one spelling will not find the other.
    ''' </summary>
    Public Shared HomSenserSignalX As Short
    Public Shared HomHomeSignalLevelX As Short
    Public Shared HomZSignalLevelX As Short
    Public Shared HomStep1EnableX As Short
    Public Shared HomStep1DirectionX As Short
    Public Shared HomStep2EnableX As Short
    Public Shared HomStep2DirectionX As Short
    Public Shared HomStep3EnableX As Short
    Public Shared HomStep3DirectionX As Short
    Public Shared HomStep4EnableX As Short
    Public Shared HomPositionClearX As Short

    ''' <summary>
    ''' There are five X speed-pattern sets. Each holds a Short mode and seven Integer values that
    ''' follow the CmdConfDsd item codes "0" to "7". Speeds are bounded by
    ''' CmdConfDsdSpeedMinValue..MaxValue (1 to 500000) and times by CmdConfDsdTime (1 to 10000).
    ''' Patterns 1 to 4 have CmdConfDsd1..4 codes; set 5 has no pattern code in this class.
    ''' </summary>
    Public Shared Dsd1ModeX As Short
    Public Shared Dsd1StartSpeedX As Integer
    Public Shared Dsd1DriveSpeedX As Integer
    Public Shared Dsd1AccelerationTimeX As Integer
    Public Shared Dsd1DecelerationTimeX As Integer
    Public Shared Dsd1AccelerationRateX As Integer
    Public Shared Dsd1DecelerationRateX As Integer
    Public Shared Dsd1AccelerationIncreaseX As Integer
    Public Shared Dsd2ModeX As Short
    Public Shared Dsd2StartSpeedX As Integer
    Public Shared Dsd2DriveSpeedX As Integer
    Public Shared Dsd2AccelerationTimeX As Integer
    Public Shared Dsd2DecelerationTimeX As Integer
    Public Shared Dsd2AccelerationRateX As Integer
    Public Shared Dsd2DecelerationRateX As Integer
    Public Shared Dsd2AccelerationIncreaseX As Integer
    Public Shared Dsd3ModeX As Short
    Public Shared Dsd3StartSpeedX As Integer
    Public Shared Dsd3DriveSpeedX As Integer
    Public Shared Dsd3AccelerationTimeX As Integer
    Public Shared Dsd3DecelerationTimeX As Integer
    Public Shared Dsd3AccelerationRateX As Integer
    Public Shared Dsd3DecelerationRateX As Integer
    Public Shared Dsd3AccelerationIncreaseX As Integer
    Public Shared Dsd4ModeX As Short
    Public Shared Dsd4StartSpeedX As Integer
    Public Shared Dsd4DriveSpeedX As Integer
    Public Shared Dsd4AccelerationTimeX As Integer
    Public Shared Dsd4DecelerationTimeX As Integer
    Public Shared Dsd4AccelerationRateX As Integer
    Public Shared Dsd4DecelerationRateX As Integer
    Public Shared Dsd4AccelerationIncreaseX As Integer
    Public Shared Dsd5ModeX As Short
    Public Shared Dsd5StartSpeedX As Integer
    Public Shared Dsd5DriveSpeedX As Integer
    Public Shared Dsd5AccelerationTimeX As Integer
    Public Shared Dsd5DecelerationTimeX As Integer
    Public Shared Dsd5AccelerationRateX As Integer
    Public Shared Dsd5DecelerationRateX As Integer
    Public Shared Dsd5AccelerationIncreaseX As Integer

    ''' <summary>
    ''' There are four variable-speed pulse-train sets, matching CmdConfSpdCount = 4. Their three
    ''' values follow the CmdConfSpd item codes "0" to "2". The ranges are SplitLength 2 to 65535,
    ''' PulseWidth 1 to 65534, and PulseCount 0 to 65535, so a zero count is the only zero value
    ''' allowed.
    ''' </summary>
    Public Shared Spd1SplitLengthX As Integer
    Public Shared Spd1PulseWidthX As Integer
    Public Shared Spd1PulseCountX As Integer
    Public Shared Spd2SplitLengthX As Integer
    Public Shared Spd2PulseWidthX As Integer
    Public Shared Spd2PulseCountX As Integer
    Public Shared Spd3SplitLengthX As Integer
    Public Shared Spd3PulseWidthX As Integer
    Public Shared Spd3PulseCountX As Integer
    Public Shared Spd4SplitLengthX As Integer
    Public Shared Spd4PulseWidthX As Integer
    Public Shared Spd4PulseCountX As Integer

    ''' <summary>
    ''' This is the only unit-name field and it is not tied to an axis, even though it sits in the X
    ''' region. It is Nothing until assigned, so a caller must test for Nothing before using string
    ''' members on it.
    ''' </summary>
    Public Shared MD5130D_UnitName As String

#End Region


#Region "Configuration(Y軸)"

    ''' <summary>
    ''' The Y Mod fields mirror the X set one for one, in the same order as CmdConfMod "0" to "C".
    ''' </summary>
    Public Shared ModRunCurrentY As Short
    Public Shared ModRestCurrentY As Short
    Public Shared ModStepResolutionY As Short
    Public Shared ModAutoCurrentReductionY As Short
    Public Shared ModHardwareLimitStopModeY As Short
    Public Shared ModHardwareLimitActiveLevelY As Short
    Public Shared ModSoftwareLimitEnableY As Short
    Public Shared ModSoftwareLimitStopModeY As Short
    Public Shared ModEndPulseY As Short
    Public Shared ModPowerOnHomeSearchStartY As Short
    Public Shared ModPowerOnProgramStartY As Short
    Public Shared ModStepOutDetectionY As Short
    Public Shared ModStepOutDetectingTimingY As Short


    ''' <summary>
    ''' The Y Prm fields mirror X. The pulse-scale pair is again Long with a 1/1 default, and the
    ''' encoder-scale pair is Integer with a 1/1 default.
    ''' </summary>
    Public Shared PrmPostTimer1Y As Integer
    Public Shared PrmPostTimer2Y As Integer
    Public Shared PrmPostTimer3Y As Integer
    Public Shared PrmHomeSearchOffsetY As Integer
    Public Shared PrmSoftwareLimitPlusY As Integer
    Public Shared PrmSoftwareLimitMinusY As Integer
    Public Shared PrmEndPulseWidthY As Integer
    Public Shared PrmPulseScaleNumerationY As Long = 1
    Public Shared PrmPulseScaleDenominationY As Long = 1
    Public Shared PrmEncoderScaleNumerationY As Integer = 1
    Public Shared PrmEncoderScaleDenominationY As Integer = 1
    Public Shared PrmStepOutDifferentialY As Integer
    Public Shared PrmHomeSearchLowSpeedY As Integer

    ''' <summary>
    ''' The Y Hom fields mirror X and follow the CmdConfHom codes "0" to "9" and then "B".
    ''' </summary>
    Public Shared HomSenserSignalY As Short
    Public Shared HomHomeSignalLevelY As Short
    Public Shared HomZSignalLevelY As Short
    Public Shared HomStep1EnableY As Short
    Public Shared HomStep1DirectionY As Short
    Public Shared HomStep2EnableY As Short
    Public Shared HomStep2DirectionY As Short
    Public Shared HomStep3EnableY As Short
    Public Shared HomStep3DirectionY As Short
    Public Shared HomStep4EnableY As Short
    Public Shared HomPositionClearY As Short
    ''' <summary>
    ''' Each Y speed-pattern set carries a ninth value, DecelerationIncrease, which the X sets do
    ''' not have. It has a LblDecelerationIncreaseN name but no CmdConfDsd item code, so code that
    ''' handles both axes cannot treat the two sets as the same shape.
    ''' </summary>
    Public Shared Dsd1ModeY As Short
    Public Shared Dsd1StartSpeedY As Integer
    Public Shared Dsd1DriveSpeedY As Integer
    Public Shared Dsd1AccelerationTimeY As Integer
    Public Shared Dsd1DecelerationTimeY As Integer
    Public Shared Dsd1AccelerationRateY As Integer
    Public Shared Dsd1DecelerationRateY As Integer
    Public Shared Dsd1AccelerationIncreaseY As Integer
    Public Shared Dsd1DecelerationIncreaseY As Integer

    Public Shared Dsd2ModeY As Short
    Public Shared Dsd2StartSpeedY As Integer
    Public Shared Dsd2DriveSpeedY As Integer
    Public Shared Dsd2AccelerationTimeY As Integer
    Public Shared Dsd2DecelerationTimeY As Integer
    Public Shared Dsd2AccelerationRateY As Integer
    Public Shared Dsd2DecelerationRateY As Integer
    Public Shared Dsd2AccelerationIncreaseY As Integer
    Public Shared Dsd2DecelerationIncreaseY As Integer

    Public Shared Dsd3ModeY As Short
    Public Shared Dsd3StartSpeedY As Integer
    Public Shared Dsd3DriveSpeedY As Integer
    Public Shared Dsd3AccelerationTimeY As Integer
    Public Shared Dsd3DecelerationTimeY As Integer
    Public Shared Dsd3AccelerationRateY As Integer
    Public Shared Dsd3DecelerationRateY As Integer
    Public Shared Dsd3AccelerationIncreaseY As Integer
    Public Shared Dsd3DecelerationIncreaseY As Integer

    Public Shared Dsd4ModeY As Short
    Public Shared Dsd4StartSpeedY As Integer
    Public Shared Dsd4DriveSpeedY As Integer
    Public Shared Dsd4AccelerationTimeY As Integer
    Public Shared Dsd4DecelerationTimeY As Integer
    Public Shared Dsd4AccelerationRateY As Integer
    Public Shared Dsd4DecelerationRateY As Integer
    Public Shared Dsd4AccelerationIncreaseY As Integer
    Public Shared Dsd4DecelerationIncreaseY As Integer

    Public Shared Dsd5ModeY As Short
    Public Shared Dsd5StartSpeedY As Integer
    Public Shared Dsd5DriveSpeedY As Integer
    Public Shared Dsd5AccelerationTimeY As Integer
    Public Shared Dsd5DecelerationTimeY As Integer
    Public Shared Dsd5AccelerationRateY As Integer
    Public Shared Dsd5DecelerationRateY As Integer
    Public Shared Dsd5AccelerationIncreaseY As Integer
    Public Shared Dsd5DecelerationIncreaseY As Integer

    ''' <summary>
    ''' The Y variable-speed pulse-train sets mirror X, with the same three items per set and the
    ''' same CmdConfSpd ranges.
    ''' </summary>
    Public Shared Spd1SplitLengthY As Integer
    Public Shared Spd1PulseWidthY As Integer
    Public Shared Spd1PulseCountY As Integer
    Public Shared Spd2SplitLengthY As Integer
    Public Shared Spd2PulseWidthY As Integer
    Public Shared Spd2PulseCountY As Integer
    Public Shared Spd3SplitLengthY As Integer
    Public Shared Spd3PulseWidthY As Integer
    Public Shared Spd3PulseCountY As Integer
    Public Shared Spd4SplitLengthY As Integer
    Public Shared Spd4PulseWidthY As Integer
    Public Shared Spd4PulseCountY As Integer

    ''' <summary>
    ''' This flag defaults to False. The four position fields are Integer, so they hold values in
    ''' the full Int32 range, which matches CmdPrgmPositionMinValue..MaxValue.
    ''' </summary>
    Public Shared m_ShowEncoderScale As Boolean
    Public Shared m_ActualPositionX As Integer
    Public Shared m_LogicalPositionX As Integer
    Public Shared m_ActualPositionY As Integer
    Public Shared m_LogicalPositionY As Integer



#End Region


#Region "コマンド"

    '汎用コマンド
    Public Const CmdGet As String = "GET"
    ''' <summary>
    ''' GET and SET are repeated as CmdConfGet/CmdConfSet and CmdPrgmGet/CmdPrgmSet with identical
    ''' text. They compare equal at run time, but changing one constant does not change the others.
    ''' </summary>
    Public Const CmdSet As String = "SET"
    ''' <summary>
    ''' These axis selectors are case-sensitive strings; "All" is mixed case, unlike the single
    ''' capital letters used for X and Y.
    ''' </summary>
    Public Const CmdXAxis As String = "X"
    Public Const CmdYAxis As String = "Y"
    Public Const CmdAllAxis As String = "All"
    ''' <summary>
    ''' These are the two result words, kept as plain text for string comparison.
    ''' </summary>
    Public Const CmdCheckOk As String = "OK"
    Public Const CmdCheckNg As String = "NG"

    '運転用コマンド
    Public Const CmdCommRsp As String = "RSP"   'ﾚｽﾎﾟｰｽクリア
    ''' <summary>
    ''' The run mnemonics are three-letter uppercase strings. Several pairs share the same Japanese
    ''' comment, such as STA/STT and PSP/EDP, so the comment alone does not tell the members of a
    ''' pair apart.
    ''' </summary>
    Public Const CmdCommPrg As String = "PRG"   'プログラム実行
    Public Const CmdCommSta As String = "STA"   'プログラムステップ実行（詳細設定画面）
    Public Const CmdCommStt As String = "STT"   'プログラムステップ実行（詳細設定画面）
    Public Const CmdCommPsp As String = "PSP"   'プログラマブルストップ実行中指令
    Public Const CmdCommEdp As String = "EDP"   'プログラマブルストップ実行中指令
    Public Const CmdCommPrs As String = "PRS"   'プログラマブルストップレジューム指令
    Public Const CmdCommPse As String = "PSE"   'プログラマブルストップレジューム指令
    Public Const CmdCommAbs As String = "ABS"   '移動指令モード
    Public Const CmdCommInc As String = "INC"   '移動指令モード
    Public Const CmdCommAba As String = "ABA"   '移動指令モード
    Public Const CmdCommIca As String = "ICA"   '移動指令モード
    Public Const CmdCommCnt As String = "CNT"   '連続運転停止指令
    Public Const CmdCommSst As String = "SST"   'ステップ運転停止指令
    Public Const CmdCommIst As String = "IST"   'ステップ運転停止指令
    Public Const CmdCommHom As String = "HOM"   '原点復帰指令
    Public Const CmdCommSpd As String = "SPD"   'スピードパタン実行指令
    Public Const CmdCommIsp As String = "ISP"   'スピードパタン実行指令
    Public Const CmdCommSap As String = "SAP"   '自動運転指令
    Public Const CmdCommSlp As String = "SLP"   'ソフトリミットプラスクリア
    Public Const CmdCommRlp As String = "RLP"   'ハードリミットプラスクリア
    Public Const CmdCommSrp As String = "SRP"   'ソフトリミットプラスクリア
    Public Const CmdCommRrp As String = "RRP"   'ハードリミットプラスクリア
    Public Const CmdCommOut As String = "OUT"   '出力信号設定
    Public Const CmdCommOtp As String = "OTP"   '出力信号設定
    Public Const CmdCommPos As String = "POS"   '現在位置コピー要求指令
    Public Const CmdCommSpg As String = "SPG"   '現在位置コピー要求指令
    Public Const CmdCommRot As String = "ROT"   '回転方向
    Public Const CmdCommRin As String = "RIN"   '回転方向
    ''' <summary>
    ''' RDR is paired with the single-letter selectors in the read-data-area region (D, H, E, P, S,
    ''' L) and with CmdCommPar.
    ''' </summary>
    Public Const CmdCommRdr As String = "RDR"   'ドライブ状態読み出し指令
    Public Const CmdCommRer As String = "RER"   'ドライブデータエリア書き込み指令
    Public Const CmdCommHof As String = "HOF"   '原点復帰スイッチパタン選択
    Public Const CmdCommHon As String = "HON"   '原点復帰スイッチパタン選択
    Public Const CmdCommRpe As String = "RPE"   'ドライブ応答レスポンス
    Public Const CmdCommRvr As String = "RVR"   'ドライブ応答レスポンス
    Public Const CmdCommRst As String = "RST"   'レスポンスクリア
    ''' <summary>
    ''' CPG is spelled with uppercase letters in its constant name, unlike the other CmdComm names;
    ''' the shared field CmdCommCPG_Mode further down carries that same spelling.
    ''' </summary>
    Public Const CmdCommCPG As String = "CPG"   '現在位置コピー要求指令
    Public Const CmdCommSsp As String = "SSP"   'スピード変更（設定変更禁止）
    Public Const CmdCommPst As String = "PST"   'プログラマブルストップ（設定変更禁止）
    Public Const CmdCommEev As String = "EEV"   'エラー＆ステータスクリア
    Public Const CmdCommErs As String = "ERS"   'エラー＆ステータスクリア
    ''' <summary>
    ''' UNA and TSM likewise use an uppercase constant-name suffix, so a search by constant name
    ''' must match that case.
    ''' </summary>
    Public Const CmdCommUNA As String = "UNA"   'ユニットネーム
    Public Const CmdCommTSM As String = "TSM"   'エマージェンシーストップ復帰ドライブ状態読み出し指令

    ''' <summary>
    ''' The &amp; and + operators both join strings here. This gives "PRG GET X F" for X and "PRG
    ''' GET Y" for Y, so the two commands differ in more than the axis letter.
    ''' </summary>
    Public Const CmdPRG_GET_X As String = CmdCommPrg & " " & CmdGet & " " & CmdXAxis & " " + "F"
    ''' <summary>
    ''' Because the Y form ends at the axis letter, any caller that appends further arguments must
    ''' add its own leading space.
    ''' </summary>
    Public Const CmdPRG_GET_Y As String = CmdCommPrg & " " & CmdGet & " " & CmdYAxis


#Region "運転レスポンス"
    '########################################################################################
    '             運転レスポンス(MD5130D,MD5230D Windows)
    Public Const ResOk As String = "00"             'OK
    ''' <summary>
    ''' Run responses are two-character hexadecimal-style strings from "00" to "0F". They must be
    ''' compared as text: "0A" to "0F" do not parse as decimal, and "0A" sorts after "09" only by
    ''' character order.
    ''' </summary>
    Public Const ResError As String = "01"          'エラー
    Public Const ResPrgmStop As String = "02"       'プログラム未実行
    Public Const ResRefuse As String = "03"         '受付不可
    Public Const ResRun As String = "04"            '運転中
    Public Const ResRunWait As String = "05"        '運転信号待ち中
    Public Const ResParam As String = "06"          'パラメータエラー
    Public Const ResStop As String = "07"           '駆動中でない
    Public Const ResPrgmRun As String = "08"        'プログラム中
    Public Const ResCommand As String = "09"        'コマンドエラー
    Public Const ResEepRomWrite As String = "0A"    'EEPROM上書き不可
    Public Const ResEepRomRead As String = "0B"     'EEPROM空読み出し不可
    Public Const ResNoPrgm As String = "0C"         'プログラムファイルがない
    Public Const ResAck As String = "0D"
    Public Const ResSCurve As String = "0E"         'Ｓ字運転指令不可
    Public Const ResMotorFreeNG As String = "0F"    'モータートルク状態でない

    ''' <summary>
    ''' The second run-response block starts at "50". There is no run response between "0F" and
    ''' "50".
    ''' </summary>
    Public Const ResStepOutError As String = "50"                   'CNTにてステップアウト
    Public Const ResStopSignal As String = "51"                     'ストップ信号による停止
    Public Const ResStopSignalON As String = "52"                   'ストップ信号ON
    Public Const ResINTERPOLATION_DV_CMODE_ERR As String = "53"     '補間指令エラー
    Public Const ResINTERPOLATION_DV_SPEED_OVER As String = "54"    '補間スピードリミットオーバー
    Public Const ResINTERPOLATION_DV_SMODE_ERR As String = "55"     '補間駆動中
    Public Const ResHOM_HLMT_SIG_NG As String = "56"                'HOME STEP1完了時ハードリミット信号がON状態

#End Region



#Region "エラーレスポンス"
    '###########################################################################################
    '             エラーレスポンス(MD5130D,MD5230D Windows)
    Public Const ResEPrgmExec As String = "08"                            'プログラム中
    ''' <summary>
    ''' Some codes appear in both tables: "08" is both ResPrgmRun and ResEPrgmExec, and "56" is both
    ''' ResHOM_HLMT_SIG_NG and ResE_HOM_HLMT_SIG_NG. A code string alone does not tell which table
    ''' it belongs to, so the caller has to know whether it is reading a run response or an error
    ''' response.
    ''' </summary>
    Public Const ResEStepOut As String = "10"                             'ドライブエラー　ステップアウト
    Public Const ResEWtpDriveStop As String = "11"                        'ドライブエラー　WTP位置決め完了信号待ち時ストップ信号ＯＮ
    Public Const ResEPjpDriveStop As String = "12"                        'ドライブエラー　PJP位置決め完了待ち中（PAS等）ストップ信号ＯＮ
    Public Const ResEStopSignalDriveStop As String = "13"                 'ドライブエラー　准備動作中のストップ信号ＯＮ
    Public Const ResEDrive As String = "14"                               'ドライブエラー　強制停止
    Public Const ResEFirm As String = "15"                                'ドライブエラー　予期しないエラー
    Public Const ResEParam As String = "16"                               'ドライブエラー　パラメータエラー
    Public Const ResEDriveStop As String = "17"                           'ドライブエラー　ドライブ異常による停止
    Public Const ResEJumpLabel As String = "18"                           'ドライブエラー　ジャンプ先がラベルでない
    Public Const ResEIjpPort As String = "19"                             'ドライブエラー　調歩同期通信待ち時にエラー
    Public Const ResEepWrite As String = "1A"                             'ドライブエラー　NVメモリ書き込み異常
    Public Const ResEepRead As String = "1B"                              'ドライブエラー　NVメモリ読み出し異常
    Public Const ResETiered As String = "1C"                              'ドライブエラー　電源立上げ時データエリア異常
    Public Const ResERunStop As String = "1D"                             'ドライブエラー　運転禁止信号ON状態でのドライブ開始指令
    Public Const ResEPrgmOk As String = "1E"                              'プログラム終了(OK)
    Public Const ResEPrgmNg As String = "1F"                              'プログラム終了(NG)
    ''' <summary>
    ''' Codes "20" to "23" split the limit errors by kind (soft or hard) and by direction (plus or
    ''' minus), one code each.
    ''' </summary>
    Public Const ResESoftLmtPlus As String = "20"                         'ソフトリミット ＋方向
    Public Const ResESoftLmtMinus As String = "21"                        'ソフトリミット －方向
    Public Const ResEHardLmtPlus As String = "22"                         'ハードリミット ＋方向
    Public Const ResEHardLmtMinus As String = "23"                        'ハードリミット －方向
    Public Const ResEAlarm As String = "24"                               'ドライブエラー　アラーム
    Public Const ResEEmg As String = "25"                                 'ドライブエラー　EMG
    Public Const ResEHome As String = "26"                                'ドライブエラー　原点復帰中反転しない
    Public Const ResEMotorFreeNG As String = "27"                         '減速運転中モータフリー実行
    Public Const ResESoftHardLmtClear As String = "28"                    '駆動中ソフトリミットハードリミットクリア(CLP,CLM)
    Public Const ResEINTERPOLATION As String = "29"                       '駆動中補間指令実行
    Public Const ResEINTERPOLATION_DN As String = "2A"                    '補間軸設定エラー
    Public Const ResEMotorMagneticExcitation_OFF As String = "2B"         '励磁OFFエラー
    ''' <summary>
    ''' The error codes jump from "2B" to "30", so "2C" to "2F" have no constant here.
    ''' </summary>
    Public Const ResETimeOut As String = "30"                             '応答なしドライバーストップ
    Public Const ResESpdSCurve As String = "31"                           '移動中のスピード変更Ｓ字運転指令不可
    Public Const ResEWtePassed As String = "32"                           '通過時ドライブストップ
    Public Const ResEPrgTIMTimeout As String = "33"                       'WAIT時間が定常LEDより大きい(WTM等)
    Public Const ResEPrgPAS As String = "34"                              'プログラム中　実行できない
    Public Const ResEStopMotor As String = "35"                           '励磁しない
    ''' <summary>
    ''' The home-search limit errors run backwards: step 3 is "36", step 2 is "37", and step 1 is
    ''' "38".
    ''' </summary>
    Public Const ResEHomeStep3Limit As String = "36"                      'step3でソフトリミット,ハードリミット信号検出エラー　リミット出力設定を超えた
    Public Const ResEHomeStep2Limit As String = "37"                      'step2でソフトリミット,ハードリミット信号検出エラー　リミット出力設定を超えた
    Public Const ResEHomeStep1Limit As String = "38"                      'step1でソフトリミット,ハードリミット信号検出エラー　リミット出力設定を超えた

    ''' <summary>
    ''' This block has gaps. There are no constants for "41" or "45", so an unlisted code in this
    ''' range falls through any lookup built from these names.
    ''' </summary>
    Public Const ResEPIF_NoPrgm As String = "40"                          'プログラムがロードされていない
    Public Const ResEStopSignalON As String = "42"                        'ストップ信号ON
    Public Const ResEINTERPOLATION_DV_CMODE_ERR As String = "43"          '補間運転設定なしエラー
    Public Const ResEINTERPOLATION_DV_SPEED_OVER As String = "44"         '補間スピードリミットエラー
    Public Const ResEINTERPOLATION_DV_SMODE_ERR As String = "46"          '補間駆動中
    Public Const ResE_HOM_HLMT_SIG_NG As String = "56"                    'HOMEstep1完了時HLMT信号ON状態
#End Region


#End Region


#Region "コマンド(出力信号)"

    ''' <summary>
    ''' Output-signal codes group by their first digit: "0x" for X, "1x" for Y, "2x" for drive and
    ''' error states, and "3x" for power and combined drive-error states.
    ''' </summary>
    Public Const CmdCommOutXOut0 As String = "01"       'X軸　ハードウェアリミット
    Public Const CmdCommOutXOut1 As String = "02"       'X軸　ステップアウト
    Public Const CmdCommOutYOut0 As String = "11"       'Y軸　ハードウェアリミット
    Public Const CmdCommOutYOut1 As String = "12"       'Y軸　ステップアウト
    Public Const CmdCommOutXDrive As String = "21"      'X軸　駆動中
    Public Const CmdCommOutXError As String = "22"      'X軸　エラー
    Public Const CmdCommOutYDrive As String = "23"      'Y軸　駆動中
    Public Const CmdCommOutYError As String = "24"      'Y軸　エラー
    Public Const CmdCommOutXPower As String = "31"      'X軸　モータ電源
    Public Const CmdCommOutXDriveError As String = "32" 'X軸　駆動中・エラー
    Public Const CmdCommOutYDriveError As String = "33" 'Y軸　駆動中・エラー

    ''' <summary>
    ''' On, off and the comma are separate pieces. Joined as code &amp; comma &amp; state, an X
    ''' hardware-limit output turned on would read "01,1".
    ''' </summary>
    Public Const CmdCommOutOn As String = "1"
    Public Const CmdCommOutOff As String = "0"
    Public Const CmdCommOutComma As String = ","


#End Region

#Region "コマンド(読み出しデータエリア)"

    ''' <summary>
    ''' These single uppercase letters are grouped here as read-data-area selectors. "P" and "S"
    ''' reappear elsewhere as label categories, so context decides what a lone letter means.
    ''' </summary>
    Public Const CmdCommRdrD As String = "D"
    Public Const CmdCommRdrH As String = "H"
    Public Const CmdCommRdrE As String = "E"
    Public Const CmdCommRdrP As String = "P"
    Public Const CmdCommRdrS As String = "S"
    Public Const CmdCommRdrL As String = "L"
    Public Const CmdCommPar As String = "PAR"


#End Region


#Region "コンフィギュレーションコマンド"

    ''' <summary>
    ''' COMP appears both as a configuration verb and as CmdPrgmCmp, with the same text.
    ''' </summary>
    Public Const CmdConfGet As String = "GET"   'データ参照要求
    Public Const CmdConfSet As String = "SET"   'データセット
    Public Const CmdConfAck As String = "ACK"   '処理完了通知
    Public Const CmdConfComp As String = "COMP" 'データセット
    '   モードデータ
    Public Const CmdConfMod As String = "MOD"
    ''' <summary>
    ''' The Mod item codes run "0" to "9" and then "A" to "C". That is thirteen codes, indexed 0 to
    ''' 12 by CmdConfMin..CmdConfModMax.
    ''' </summary>
    Public Const CmdConfModRunCurrent As String = "0"
    Public Const CmdConfModRestCurrent As String = "1"
    Public Const CmdConfModStepResolution As String = "2"
    Public Const CmdConfModAutoCurrentReduction As String = "3"
    Public Const CmdConfModHardwareLimitStopMode As String = "4"
    Public Const CmdConfModHardwareLimitActiveLevel As String = "5"    'リミット信号入力論理
    Public Const CmdConfModSoftwareLimitEnable As String = "6"
    Public Const CmdConfModSoftwareLimitStopMode As String = "7"       'リミット停止モード
    Public Const CmdConfModEndPulse As String = "8"
    Public Const CmdConfModPowerOnHomeSsarchStart As String = "9"
    Public Const CmdConfModPowerOnHomeProgramSrart As String = "A"
    Public Const CmdConfModStepOutDetection As String = "B"
    Public Const CmdConfModStepOutDetectingTiming As String = "C"
    '   パラメータデータ
    Public Const CmdConfPrm As String = "PRM"
    ''' <summary>
    ''' The Prm item codes run "0" to "C" in the same order as the Prm fields above.
    ''' </summary>
    Public Const CmdConfPrmPostTimer1 As String = "0"
    Public Const CmdConfPrmPostTimer2 As String = "1"
    Public Const CmdConfPrmPostTimer3 As String = "2"
    Public Const CmdConfPrmHomeSearchOffset As String = "3"
    Public Const CmdConfPrmSoftwareLimitPlus As String = "4"
    Public Const CmdConfPrmSoftwareLimitMinus As String = "5"
    Public Const CmdConfPrmEndPulseWidth As String = "6"
    Public Const CmdConfPrmPulseScaleNumeration As String = "7"
    Public Const CmdConfPrmPulseScaleDenomination As String = "8"
    Public Const CmdConfPrmEncoderScaleNumeration As String = "9"
    Public Const CmdConfPrmEncoderScaleDenomination As String = "A"
    Public Const CmdConfPrmStepOutDifferential As String = "B"
    Public Const CmdConfPrmHomeSearchLowSpeed As String = "C"
    '   原点復帰データ
    Public Const CmdConfHom As String = "HOM"
    ''' <summary>
    ''' No Hom item has the code "A": "9" is Step4Enable and the next code is "B" for PositionClear,
    ''' which is index 11 and equals CmdConfHomMax.
    ''' </summary>
    Public Const CmdConfHomSensorSignal As String = "0"
    Public Const CmdConfHomHomeSignalLevel As String = "1"
    Public Const CmdConfHomZSignalLevel As String = "2"
    Public Const CmdConfHomStep1Enable As String = "3"
    Public Const CmdConfHomStep1Direction As String = "4"
    Public Const CmdConfHomStep2Enable As String = "5"
    Public Const CmdConfHomStep2Direction As String = "6"
    Public Const CmdConfHomStep3Enable As String = "7"
    Public Const CmdConfHomStep3Direction As String = "8"
    Public Const CmdConfHomStep4Enable As String = "9"
    Public Const CmdConfHomPositionClear As String = "B"
    '   スピードパタンデータ
    Public Const CmdConfDsd As String = "DS"
    ''' <summary>
    ''' The pattern number and the item code are separate one-character strings, with CmdConfDsd =
    ''' "DS" as the group word.
    ''' </summary>
    Public Const CmdConfDsd1 As String = "1"
    Public Const CmdConfDsd2 As String = "2"
    Public Const CmdConfDsd3 As String = "3"
    Public Const CmdConfDsd4 As String = "4"

    ''' <summary>
    ''' The eight Dsd item codes "0" to "7" follow the field order Mode, StartSpeed, DriveSpeed,
    ''' AccelerationTime, DecelerationTime, AccelerationRate, DecelerationRate,
    ''' AccelerationIncrease.
    ''' </summary>
    Public Const CmdConfDsdMode As String = "0"
    Public Const CmdConfDsdStartSpeed As String = "1"
    Public Const CmdConfDsdDriveSpeed As String = "2"
    Public Const CmdConfDsdAccelerationTime As String = "3"
    Public Const CmdConfDsdDecelerationTime As String = "4"
    Public Const CmdConfDsdAccelerationRate As String = "5"
    Public Const CmdConfDsdDecelerationRate As String = "6"
    Public Const CmdConfDsdAccelerationIncrease As String = "7"
    '   可変速度パルス列出力データ
    Public Const CmdConfSpd As String = "SP"
    ''' <summary>
    ''' The Spd pattern numbers "1" to "4" use the group word "SP". Each pattern has three item
    ''' codes, "0" to "2", matching CmdConfSpdMax = 2.
    ''' </summary>
    Public Const CmdConfSpd1 As String = "1"
    Public Const CmdConfSpd2 As String = "2"
    Public Const CmdConfSpd3 As String = "3"
    Public Const CmdConfSpd4 As String = "4"
    Public Const CmdConfSpdSplitLength As String = "0"
    Public Const CmdConfSpdPulseWidth As String = "1"
    Public Const CmdConfSpdPulseCount As String = "2"


    '   全て
    Public Const CmdConfAll As String = "99"

    '   コマンド範囲
    Public Const CmdConfMin As Short = 0
    ''' <summary>
    ''' These are inclusive upper indexes that start from CmdConfMin = 0. For example, Mod 0..12
    ''' gives 13 codes and Spd 0..2 gives 3. The two Count constants give how many numbered patterns
    ''' exist, not an index.
    ''' </summary>
    Public Const CmdConfModMax As Short = 12
    Public Const CmdConfPrmMax As Short = 11
    Public Const CmdConfHomMax As Short = 11
    Public Const CmdConfDsdMax As Short = 4
    Public Const CmdConfSpdMax As Short = 2
    Public Const CmdConfDsdCount As Short = 4
    Public Const CmdConfSpdCount As Short = 4
    '   パラメータ範囲（符号なし16ビット）
    Public Const CmdConfPrmMinValue As Long = 1
    ''' <summary>
    ''' 65535 is 2^16 − 1, the largest unsigned 16-bit value. Because the minimum is 1, a zero entry
    ''' is outside this range.
    ''' </summary>
    Public Const CmdConfPrmMaxValue As Long = 65535
    '   パラメータ範囲（符号なし32ビット）　パルス倍率
    Public Const CmdConfPrmPulseScaleMinValue As Long = 1
    ''' <summary>
    ''' The upper bound is Int32.MaxValue and the lower bound is 1, so the scale is always positive
    ''' and nonzero within range. Typing the bound as Long lets a check compare a parsed Long before
    ''' it could overflow an Integer.
    ''' </summary>
    Public Const CmdConfPrmPulseScaleMaxValue As Long = 2147483647
    '   パラメータ範囲（符号付き32ビット）
    Public Const CmdConfPrmLimitMinValue As Long = -2147483648
    ''' <summary>
    ''' This is the full signed 32-bit range, from Int32.MinValue to Int32.MaxValue.
    ''' </summary>
    Public Const CmdConfPrmLimitMaxValue As Long = 2147483647
    '   ソフトウェアリミットプラス＆マイナス パラメータ範囲（符号付き32ビット）
    Public Const CmdConfPrmSoftwareLimitMinValue As Long = -2147483647
    ''' <summary>
    ''' The software-limit range is symmetric and stops one short of Int32.MinValue, so negating any
    ''' value in range never overflows.
    ''' </summary>
    Public Const CmdConfPrmSoftwareLimitMaxValue As Long = 2147483647
    '   ソフトウェアリミットプラス＆マイナス パラメータ範囲（符号付き32ビット）
    Public Const CmdIpConfPrmLimitMinValue As Long = -268435455
    ''' <summary>
    ''' 268435455 is 2^28 − 1, so this range is narrower than the 32-bit limits above.
    ''' </summary>
    Public Const CmdIpConfPrmLimitMaxValue As Long = 268435455
    '　リニア補間
    Public Const CmdLniIpConfPrmLimitMinValue As Long = -134217728
    ''' <summary>
    ''' 134217728 is 2^27. The minimum is its negative, so this range is symmetric and includes both
    ''' ends.
    ''' </summary>
    Public Const CmdLniIpConfPrmLimitMaxValue As Long = 134217728
    '   ホームサーチオフセットパラメータ範囲
    Public Const CmdConfPrmHomeSearchOffsetMinValue As Long = -2147483646
    ''' <summary>
    ''' The home-search offset is kept two inside the Int32 limits at each end.
    ''' </summary>
    Public Const CmdConfPrmHomeSearchOffsetMaxValue As Long = 2147483646
    '   スピードパタンスピードパラメーター範囲
    Public Const CmdConfDsdSpeedMinValue As Long = 1
    ''' <summary>
    ''' These bounds apply to speed values, including StartSpeed and DriveSpeed; 0 is outside the
    ''' range.
    ''' </summary>
    Public Const CmdConfDsdSpeedMaxValue As Long = 500000
    '   スピードパタンタイムパラメーター範囲
    Public Const CmdConfDsdTimeMinValue As Long = 1
    ''' <summary>
    ''' These bounds apply to time values, so an acceleration or deceleration time of 0 is outside
    ''' the range.
    ''' </summary>
    Public Const CmdConfDsdTimeMaxValue As Long = 10000
    '   速度種類数（算術級数的スピードを等歩数毎に分割した数）パラメーター範囲
    Public Const CmdConfSpdSplitLengthMin As Long = 2
    ''' <summary>
    ''' A split length of at least 2 means the series is always divided into two or more parts.
    ''' </summary>
    Public Const CmdConfSpdSplitLengthMax As Long = 65535
    '   等歩数毎に分割した区域に対するパルス幅　パラメーター範囲
    Public Const CmdConfSpdPulseWidthMin As Long = 1
    ''' <summary>
    ''' The pulse-width maximum is 65534, one less than the other 16-bit maxima.
    ''' </summary>
    Public Const CmdConfSpdPulseWidthMax As Long = 65534
    '   パルス数パラメーター範囲
    Public Const CmdConfSpdPulseCountMin As Long = 0
    ''' <summary>
    ''' The pulse count is the only Spd value whose range includes 0.
    ''' </summary>
    Public Const CmdConfSpdPulseCountMax As Long = 65535


#End Region


#Region "プログラムコマンド"

    'プログラムコマンド

    'ファイル転送
    Public Const CmdPrgmGet As String = "GET"
    ''' <summary>
    ''' These file-transfer verbs reuse the same text as the configuration verbs; PRG is also
    ''' CmdCommPrg.
    ''' </summary>
    Public Const CmdPrgmSet As String = "SET"
    Public Const CmdPrgmCmp As String = "COMP"
    Public Const CmdPrgmPrg As String = "PRG"
    '位置決め指令
    'Import
    Public Const CmdPrgmAbs As String = "ABS"
    ''' <summary>
    ''' Several positioning mnemonics (ABS, INC, ABA, ICA, CNT, SST, IST, HOM, OUT, OTP) have the
    ''' same text as the CmdComm run commands. Plain string equality cannot tell a program line from
    ''' a run command.
    ''' </summary>
    Public Const CmdPrgmAbb As String = "ABB"
    Public Const CmdPrgmInc As String = "INC"
    Public Const CmdPrgmIcb As String = "ICB"
    Public Const CmdPrgmAba As String = "ABA"
    Public Const CmdPrgmIca As String = "ICA"
    Public Const CmdPrgmCnt As String = "CNT"
    Public Const CmdPrgmSst As String = "SST"
    Public Const CmdPrgmIst As String = "IST"
    Public Const CmdPrgmHom As String = "HOM"
    Public Const CmdPrgmHmb As String = "HMB"
    Public Const CmdPrgmOut As String = "OUT"
    Public Const CmdPrgmOtp As String = "OTP"
    '制御文
    Public Const CmdPrgmIjp As String = "IJP"

    ''' <summary>
    ''' PJP sits apart from IJP, but both are control statements.
    ''' </summary>
    Public Const CmdPrgmPjp As String = "PJP"

    ''' <summary>
    ''' JMP, JSR and RET work with the J and S label categories defined below. REP uses the
    ''' CmdPrgmRep range.
    ''' </summary>
    Public Const CmdPrgmJmp As String = "JMP"
    Public Const CmdPrgmJsr As String = "JSR"
    Public Const CmdPrgmRet As String = "RET"
    Public Const CmdPrgmRep As String = "REP"
    Public Const CmdPrgmRed As String = "RED"
    Public Const CmdPrgmEnd As String = "END"
    Public Const CmdPrgmNop As String = "NOP"
    Public Const CmdPrgmTim As String = "TIM"
    Public Const CmdPrgmSpd As String = "SPD"
    Public Const CmdPrgmPos As String = "POS"
    Public Const CmdPrgmSsp As String = "SSP"
    Public Const CmdPrgmPst As String = "PST"
    Public Const CmdPrgmLni As String = "LNI"
    '精密２軸補間
    'Import
    Public Const CmdPrgmCen As String = "CEN"
    ''' <summary>
    ''' These are the interpolation and wait mnemonics.
    ''' </summary>
    Public Const CmdPrgmCwi As String = "CWI"
    Public Const CmdPrgmCcw As String = "CCW"
    Public Const CmdPrgmWte As String = "WTE"
    Public Const CmdPrgmWtp As String = "WTP"
    Public Const CmdPrgmRny As String = "RNY"
    Public Const CmdPrgmWty As String = "WTY"
    Public Const CmdPrgmPas As String = "PAS"
    ''' <summary>
    ''' IJP input codes follow the same first-digit grouping as the output codes: "0x" for X inputs,
    ''' "1x" for Y inputs, and "2x" for PSL0 to PSL5.
    ''' </summary>
    Public Const CmdPrgmIjpInposX As String = "01"
    Public Const CmdPrgmIjpAlarmX As String = "02"
    Public Const CmdPrgmIjpEcaX As String = "03"
    Public Const CmdPrgmIjpEcbX As String = "04"
    Public Const CmdPrgmIjpStop2X As String = "05"
    Public Const CmdPrgmIjpStop1X As String = "06"
    Public Const CmdPrgmIjpInposY As String = "11"
    Public Const CmdPrgmIjpAlarmY As String = "12"
    Public Const CmdPrgmIjpEcaY As String = "13"
    Public Const CmdPrgmIjpEcbY As String = "14"
    Public Const CmdPrgmIjpStop2Y As String = "15"
    Public Const CmdPrgmIjpStop1Y As String = "16"
    ''' <summary>
    ''' The PSL codes "21" to "26" map PSL0 to PSL5, so the PSL number is the second digit minus
    ''' one.
    ''' </summary>
    Public Const CmdPrgmIjpPsl0 As String = "21"
    Public Const CmdPrgmIjpPsl1 As String = "22"
    Public Const CmdPrgmIjpPsl2 As String = "23"
    Public Const CmdPrgmIjpPsl3 As String = "24"
    Public Const CmdPrgmIjpPsl4 As String = "25"
    Public Const CmdPrgmIjpPsl5 As String = "26"
    ''' <summary>
    ''' BLK is the last program mnemonic here.
    ''' </summary>
    Public Const CmdPrgmBlk As String = "BLK"
    'プログラムコマンドフォーマット
    '記号定数
    '　プログラムラベル
    Public Const CmdPrgmPrgLabelCategory As String = "P"
    ''' <summary>
    ''' Program labels are the letter P followed by 1 to 63, for example "P1" to "P63"; there is no
    ''' "P0".
    ''' </summary>
    Public Const CmdPrgmPrgLabelMin As Integer = 1
    Public Const CmdPrgmPrgLabelMax As Integer = 63
    'ジャンプラベル
    Public Const CmdPrgmJmpLabelCategory As String = "J"
    ''' <summary>
    ''' Jump labels use the same 1 to 63 span with the letter J.
    ''' </summary>
    Public Const CmdPrgmJmpLabelMin As Integer = 1
    Public Const CmdPrgmJmpLabelMax As Integer = 63
    'サブルーチンラベル
    Public Const CmdPrgmSubLabelCategory As String = "S"
    ''' <summary>
    ''' Subroutine labels allow only S1 to S19, far fewer than P or J.
    ''' </summary>
    Public Const CmdPrgmSubLabelMin As Integer = 1
    Public Const CmdPrgmSubLabelMax As Integer = 19
    '  ＲＥＰ回数（データ＝000(1～255)）
    Public Const CmdPrgmRepMin As Integer = 1
    ''' <summary>
    ''' A REP count runs from 1 to 255, so zero repeats are outside the range.
    ''' </summary>
    Public Const CmdPrgmRepMax As Integer = 255
    '　位置データ（データ＝±0000001(-2147483648～2147483647)の１０桁）
    Public Const CmdPrgmPositionMinValue As Integer = -2147483648
    ''' <summary>
    ''' The position range is the full Int32 range, which matches the Integer type of the position
    ''' fields above.
    ''' </summary>
    Public Const CmdPrgmPositionMaxValue As Integer = 2147483647
    '　符号（±）
    Public Const CmdPrgmDireitionPlus As String = "+"
    ''' <summary>
    ''' These are the sign characters used in position data.
    ''' </summary>
    Public Const CmdPrgmDireitionMinus As String = "-"
    '　制御文番号　01
    Public Const CmdPrgmOn As String = "On"
    ''' <summary>
    ''' The display words are "On"/"Off" and the stored values are "1"/"0". Conversion goes both
    ''' ways through these pairs, so the display text and the value must not be mixed.
    ''' </summary>
    Public Const CmdPrgmOff As String = "Off"
    Public Const CmdPrgmOnValue As String = "1"
    Public Const CmdPrgmOffValue As String = "0"
    '　制御文番号　02～06
    Public Const CmdPrgmHigh As String = "Hi"
    ''' <summary>
    ''' Hi/Low follows the same display-to-value scheme, with "1" for Hi and "0" for Low. The text
    ''' is "Hi" and "Low", not "High".
    ''' </summary>
    Public Const CmdPrgmLow As String = "Low"
    Public Const CmdPrgmHighValue As String = "1"
    Public Const CmdPrgmLowValue As String = "0"
    '　カテゴリ
    '　スピードパタンデータ（１～４）
    Public Const CmdPrgmSpdCategoryMin As Integer = 1
    ''' <summary>
    ''' Spd categories 1 to 4 match the four Spd pattern sets.
    ''' </summary>
    Public Const CmdPrgmSpdCategoryMax As Integer = 4
    ''' <summary>
    ''' This is a plain text tag.
    ''' </summary>
    Public Const CmdPrgm As String = "Prgm"


#End Region


#Region "パラメータ設定の絶対値"

    ''X軸
    Public Const gPrmSoftwareLimitPlusX As Integer = 100000
    ''' <summary>
    ''' The default software limits are ±100000 for X and lie well inside
    ''' CmdConfPrmSoftwareLimitMinValue..MaxValue.
    ''' </summary>
    Public Const gPrmSoftwareLimitMinusX As Integer = -100000

    ''Y軸
    Public Const gPrmSoftwareLimitPlusY As Integer = 100000
    ''' <summary>
    ''' The Y defaults are the same ±100000, so both axes start with the same limits.
    ''' </summary>
    Public Const gPrmSoftwareLimitMinusY As Integer = -100000


#End Region


#Region "グリッド用ラベル"

#Region "プログラム実行プレビューデータ "
    ''' <summary>
    ''' These are grid column names. Most Y columns add a Y suffix to the X name, but the X-side
    ''' value does not always match its constant: DgvEndPX holds "EndX" and DgvEndPY holds "EndY".
    ''' </summary>
    Public Const DgvLabel As String = "Label"
    Public Const DgvFirmLabel As String = "FirmLabel"
    Public Const DgvJumpLabel As String = "JumpLabel"
    Public Const DgvLabelRowNo As String = "LabelRowNo"
    Public Const DgvRowNo As String = "RowNo"
    Public Const DgvCmdX As String = "CmdX"
    Public Const DgvDataX As String = "DataX"
    Public Const DgvSpeedX As String = "SpeedX"
    Public Const DgvTimerX As String = "TimerX"
    Public Const DgvEndPX As String = "EndX"
    Public Const DgvLabelY As String = "LabelY"
    Public Const DgvFirmLabelY As String = "FirmLabelY"
    Public Const DgvJumpLabelY As String = "JumpLabelY"
    Public Const DgvLabelRowNoY As String = "LabelRowNoY"
    Public Const DgvRowNoY As String = "RowNoY"
    Public Const DgvCmdY As String = "CmdY"
    Public Const DgvDataY As String = "DataY"
    Public Const DgvSpeedY As String = "SpeedY"
    Public Const DgvTimerY As String = "TimerY"
    Public Const DgvEndPY As String = "EndY"
    ''' <summary>
    ''' The pulse-data columns are separate from DataX and DataY and are named with an X or Y
    ''' suffix.
    ''' </summary>
    Public Const DgvDataPulseX As String = "DataPulseX"
    Public Const DgvDataPulseY As String = "DataPulseY"
#End Region

#End Region


#Region "表示・編集"
    ''' <summary>
    ''' This is the fixed description text of the virtual COM port, held as a single constant.
    ''' </summary>
    Public Const ComName As String = "MelroRia MD Series USB to RS232C Converter Virtual COM Port"
    ''' <summary>
    ''' The one-axis and two-axis application names are identical, including the trailing space.
    ''' Code choosing between them produces the same title either way; only gApplicationName decides
    ''' what is stored.
    ''' </summary>
    Public Const AnAxisApplicationName As String = "MD51_52 Operation Tool "
    Public Const TwoAxesApplicationName As String = "MD51_52 Operation Tool "
    Public Const AnAxisApplicationNameShort As String = "MD51_52"
    Public Const TwoAxesApplicationNameShort As String = "MD51_52"
    ''' <summary>
    ''' The Ope names are setting keys. Each is plain text, so the exact value, not the constant
    ''' name, is what two pieces of code must agree on.
    ''' </summary>
    Public Const OpeFileOpenFolder As String = "FileOpenFolder"
    Public Const OpeFileSaveFolder As String = "FileSaveFolder"
    Public Const OpeHomeSearchAxisX As String = "HomeSearchAxisX"
    Public Const OpeHomeSearchAxisY As String = "HomeSearchAxisY"
    Public Const OpeSpeedPattern As String = "SpeedPattern"
    Public Const OpeSpeedPatternCommand As String = "SpeedPatternCommand"
    Public Const OpeSpeedPatternCommandY As String = "SpeedPatternCommandY"
    Public Const OpeJogMode As String = "JogMode"
    Public Const OpeJogTwirlAngle As String = "JogTwirlAngle"
    Public Const OpePresetValueX As String = "PresetValueX"
    Public Const OpePresetValueY As String = "PresetValueY"
    Public Const OpeDispEncoderScale As String = "DispEncoderScale"
    Public Const OpeSpeed5ValueX As String = "Speed5ValueX"
    Public Const OpeSpeed5ValueY As String = "Speed5ValueY"
    Public Const OpeSpeed5RateX As String = "Speed5RateX"
    Public Const OpeSpeed5RateY As String = "Speed5RateY"
    Public Const OpeSplitPulse As String = "SplitPulse"
    Public Const OpeSplitPulseY As String = "SplitPulseY"
    Public Const OpePositionUnit As String = "PositionUnit"
    Public Const OpePositionUnitY As String = "PositionUnitY"
    Public Const OpePulseScalePitchX As String = "PulseScalePitchX"
    Public Const OpePulseScalePitchY As String = "PulseScalePitchY"
    Public Const OpeEncoderScaleCountX As String = "EncoderScaleCountX"
    Public Const OpeEncoderScaleCountY As String = "EncoderScaleCountY"
    Public Const OpeInvertX As String = "JogInvertX"
    Public Const OpeInvertY As String = "JogInvertY"
    ''' <summary>
    ''' Both folder fragments start and end with a backslash, so they can be placed directly between
    ''' a base path and a file name.
    ''' </summary>
    Public Const OpeFolder As String = "\Melroria\OperationMD51\"
    Public Const OpeFolderMD52 As String = "\Melroria\OperationMD52\"
    ''' <summary>
    ''' The Lbl names give each configuration item its text name. LblEndPulse holds
    ''' "EndPulseEanble", and any text match must use that exact spelling.
    ''' </summary>
    Public Const LblRunCurrent As String = "RunCurrent"
    Public Const LblRestCurrent As String = "RestCurrent"
    Public Const LblStepResolution As String = "StepResolution"
    Public Const LblAutoCurrentReduction As String = "AutoCurrentReduction"
    Public Const LblHardwareLimitStopMode As String = "HardwareLimitStopMode"
    Public Const LblHardwareLimitActiveLevel As String = "HardwareLimitActiveLevel"
    Public Const LblSoftwareLimitEnable As String = "SoftwareLimitEnable"
    Public Const LblSoftwareLimitStopMode As String = "SoftwareLimitStopMode"
    Public Const LblEndPulse As String = "EndPulseEanble"
    Public Const LblPowerOnHomeSearchStart As String = "PowerOnHomeSearchStart"
    Public Const LblPowerOnProgramStart As String = "PowerOnProgramStart"
    Public Const LblStepOutDetection As String = "StepOutDetection"
    Public Const LblStepOutDetectingTiming As String = "StepOutDetectingTiming"
    Public Const LblPostTimer1 As String = "PostTimer1"
    Public Const LblPostTimer2 As String = "PostTimer2"
    Public Const LblPostTimer3 As String = "PostTimer3"
    Public Const LblHomeSearchOffset As String = "HomeSearchOffset"
    Public Const LblHomeSearchLowSpeed As String = "HomeSearchLowSpeed"
    Public Const LblSoftwareLimitPlus As String = "SoftwareLimitPlus"
    Public Const LblSoftwareLimitMinus As String = "SoftwareLimitMinus"
    Public Const LblEndPulseWidth As String = "EndPulseWidth"
    Public Const LblPulseScaleNumeration As String = "PulseScaleNumeration"
    Public Const LblPulseScaleDenomination As String = "PulseScaleDenomination"
    Public Const LblEncoderScaleNumeration As String = "EncoderScaleNumeration"
    Public Const LblEncoderScaleDenomination As String = "EncoderScaleDenomination"
    Public Const LblStepOutDifferential As String = "StepOutDifferential"
    Public Const LblSensorSignal As String = "SensorSignal"
    Public Const LblHomeSignalLevel As String = "HomeSignalLevel"
    Public Const LblZSignalLevel As String = "ZSignalLevel"
    Public Const LblStep1Enable As String = "Step1Enable"
    Public Const LblStep1Direction As String = "Step1Direction"
    Public Const LblStep2Enable As String = "Step2Enable"
    Public Const LblStep2Direction As String = "Step2Direction"
    Public Const LblStep3Enable As String = "Step3Enable"
    Public Const LblStep3Direction As String = "Step3Direction"
    Public Const LblStep4Enable As String = "Step4Enable"
    Public Const LblPositionClear As String = "PositionClear"
    ''' <summary>
    ''' The speed-pattern labels carry a pattern number from 1 to 4 and include
    ''' DecelerationIncrease, which only the Y fields have.
    ''' </summary>
    Public Const LblMode1 As String = "Mode1"
    Public Const LblStartSpeed1 As String = "StartSpeed1"
    Public Const LblDriveSpeed1 As String = "DriveSpeed1"
    Public Const LblAccelerationTime1 As String = "AccelerationTime1"
    Public Const LblDecelerationTime1 As String = "DecelerationTime1"
    Public Const LblAccelerationRate1 As String = "AccelerationRate1"
    Public Const LblDecelerationRate1 As String = "DecelerationRate1"
    Public Const LblAccelerationIncrease1 As String = "AccelerationIncrease1"
    Public Const LblDecelerationIncrease1 As String = "DecelerationIncrease1"
    Public Const LblMode2 As String = "Mode2"
    Public Const LblStartSpeed2 As String = "StartSpeed2"
    Public Const LblDriveSpeed2 As String = "DriveSpeed2"
    Public Const LblAccelerationTime2 As String = "AccelerationTime2"
    Public Const LblDecelerationTime2 As String = "DecelerationTime2"
    Public Const LblAccelerationRate2 As String = "AccelerationRate2"
    Public Const LblDecelerationRate2 As String = "DecelerationRate2"
    Public Const LblAccelerationIncrease2 As String = "AccelerationIncrease2"
    Public Const LblDecelerationIncrease2 As String = "DecelerationIncrease2"
    Public Const LblMode3 As String = "Mode3"
    Public Const LblStartSpeed3 As String = "StartSpeed3"
    Public Const LblDriveSpeed3 As String = "DriveSpeed3"
    Public Const LblAccelerationTime3 As String = "AccelerationTime3"
    Public Const LblDecelerationTime3 As String = "DecelerationTime3"
    Public Const LblAccelerationRate3 As String = "AccelerationRate3"
    Public Const LblDecelerationRate3 As String = "DecelerationRate3"
    Public Const LblAccelerationIncrease3 As String = "AccelerationIncrease3"
    Public Const LblDecelerationIncrease3 As String = "DecelerationIncrease3"
    Public Const LblMode4 As String = "Mode4"
    Public Const LblStartSpeed4 As String = "StartSpeed4"
    Public Const LblDriveSpeed4 As String = "DriveSpeed4"
    Public Const LblAccelerationTime4 As String = "AccelerationTime4"
    Public Const LblDecelerationTime4 As String = "DecelerationTime4"
    Public Const LblAccelerationRate4 As String = "AccelerationRate4"
    Public Const LblDecelerationRate4 As String = "DecelerationRate4"
    Public Const LblAccelerationIncrease4 As String = "AccelerationIncrease4"
    Public Const LblDecelerationIncrease4 As String = "DecelerationIncrease4"
    ''' <summary>
    ''' The Spd labels are SplitLength, PulseWidth and PulseCount, numbered 1 to 4.
    ''' </summary>
    Public Const LblSplitLength1 As String = "SplitLength1"
    Public Const LblPulseWidth1 As String = "PulseWidth1"
    Public Const LblPulseCount1 As String = "PulseCount1"
    Public Const LblSplitLength2 As String = "SplitLength2"
    Public Const LblPulseWidth2 As String = "PulseWidth2"
    Public Const LblPulseCount2 As String = "PulseCount2"
    Public Const LblSplitLength3 As String = "SplitLength3"
    Public Const LblPulseWidth3 As String = "PulseWidth3"
    Public Const LblPulseCount3 As String = "PulseCount3"
    Public Const LblSplitLength4 As String = "SplitLength4"
    Public Const LblPulseWidth4 As String = "PulseWidth4"
    Public Const LblPulseCount4 As String = "PulseCount4"
    ''' <summary>
    ''' The position unit strings are lowercase, with short forms "um" and "deg".
    ''' </summary>
    Public Const PositionUnitPulse As String = "pulse"
    Public Const PositionUnitMm As String = "mm"
    Public Const PositionUnitUm As String = "um"
    Public Const PositionUnitInch As String = "inch"
    Public Const PositionUnitdegree As String = "deg"
    Public Const FrmProgramStartUpPosition As Integer = 516
    ''' <summary>
    ''' DgvRows sets a fixed grid size of 999 rows.
    ''' </summary>
    Public Const DgvRows As Integer = 999
    ''' <summary>
    ''' This is a single-character column delimiter ";" declared without an As clause, so its type
    ''' comes from the string literal.
    ''' </summary>
    Public Const ProgramDataColDelimiter = ";"


#End Region


#Region "移動量パルス数パラメータ設定の絶対値　コマンド(Y軸)"

    ''' <summary>
    ''' The moving-pulse limits are ±2147483646, two inside the Int32 limits at each end, the same
    ''' as the home-search offset.
    ''' </summary>
    Public Const CmdMovingPulseMinValue As Long = -2147483646
    Public Const CmdMovingPulseMaxValue As Long = 2147483646

#End Region

    ''' <summary>
    ''' Default 0.
    ''' </summary>
    Public Shared gExecMode As Short                    '実行モードの切替
    ''' <summary>
    ''' Holds the response message object. It is Nothing until assigned.
    ''' </summary>
    Public Shared gMessage As ShowMessage               'コマンド応答メッセージ
    ''' <summary>
    ''' An untyped ArrayList, so items come back as Object and need casting under Option Strict On.
    ''' </summary>
    Public Shared gArray As ArrayList                   'ログ保存用リスト
    ''' <summary>
    ''' The array has no bounds here, so it is Nothing until assigned. gUnitIndex picks an element
    ''' from it.
    ''' </summary>
    Public Shared gUnit() As SharedEnum.Unit
    Public Shared gUnitIndex As Integer
    ''' <summary>
    ''' The pattern accepts one or more ASCII letters, digits or spaces and nothing else. "Unit 1"
    ''' matches, while "Unit-1" and an empty string do not, because + needs at least one character.
    ''' </summary>
    Public Const gUnitNameType02 As String = "^[0-9A-Za-z ]+$"   'ユニット名称（半角英数字）
    Public Shared gConnectFlg As Boolean                '通信が確立している場合にTrue
    Public Shared gDriveFlg As Boolean                  '駆動指令実行中
    ''' <summary>
    ''' These per-axis drive flags sit beside the overall gDriveFlg; every flag starts False.
    ''' </summary>
    Public Shared gDriveFlgX As Boolean
    Public Shared gDriveFlgY As Boolean
    ''' <summary>
    ''' The home-search flags are per axis and start False.
    ''' </summary>
    Public Shared gHomFlgX As Boolean                   '原点復帰運転中
    Public Shared gHomFlgY As Boolean
    ''' <summary>
    ''' The parallel-drive flags are also per axis, separate from gDriveFlgX and gDriveFlgY.
    ''' </summary>
    Public Shared gParallelDriveFlgX As Boolean         '駆動指令実行中
    Public Shared gParallelDriveFlgY As Boolean
    Public Shared gProgramExecFlg As Boolean            'プログラムが実行中である場合にTrue
    Public Shared gProgramExecFlgY As Boolean            'プログラムが実行中である場合にTrue
    ''' <summary>
    ''' This is an Integer, not a Boolean, so it holds whatever number is assigned. It starts at 0.
    ''' </summary>
    Public Shared gResponseMode As Integer              '予定しない結果を受ける場合にTrue,Falseの場合
    ''' <summary>
    ''' Starts at 0.
    ''' </summary>
    Public Shared CmdCommCPG_Mode As Integer
    ''' <summary>
    ''' There are two serial-port references, one general and one for program transfer. Each is
    ''' Nothing until assigned.
    ''' </summary>
    Public Shared gSerialPort As SerialportEx                 'シリアルポート

    Public Shared gSerialPortProgram As SerialportEx

    ''' <summary>
    ''' The number is the upper bound, so each table has 56 entries, indexed 0 to 55. The message
    ''' table has 151, indexed 0 to 150.
    ''' </summary>
    Public Shared gCMDRespTbl(55) As SharedEnum.CMD_RspStructure    'コマンドレスポンス テーブル
    Public Shared gEEVTbl(55) As SharedEnum.CMD_RspStructure        'エラーイベント テーブル
    Public Shared gMsgDispTbl(150) As SharedEnum.MSG_Structure      'メッセージデータ テーブル

    ''' <summary>
    ''' Nothing until a table is created and assigned.
    ''' </summary>
    Public Shared gPrgmTable As DataTable

    ''属性名を定義するための変数
    Public Shared gCsvRecords As ArrayList
    ''' <summary>
    ''' The configuration command arrays have no bounds, so they stay Nothing until assigned. X and
    ''' Y are kept separate.
    ''' </summary>
    Public Shared gConfigurationCommands As String()
    Public Shared gConfigurationCommandsY As String()
    ''' <summary>
    ''' Filled at run time. These start as Nothing, unlike the Const name candidates above.
    ''' </summary>
    Public Shared gApplicationName As String
    Public Shared gApplicationNameShort As String
    Public Shared gProgramFileName As String
    Public Shared gOperationManagement As SharedEnum.OperationManagement

    ''' <summary>
    ''' The input-signal status strings for the W, X, Y and control groups are Nothing until
    ''' assigned.
    ''' </summary>
    Public Shared gInSignalStatusW As String
    Public Shared gInSignalStatusX As String
    Public Shared gInSignalStatusY As String
    Public Shared gInSignalStatusControl As String
    ''' <summary>
    ''' The program-run flags per axis start False.
    ''' </summary>
    Public Shared gProgramRunFlgX As Boolean
    Public Shared gProgramRunFlgY As Boolean

    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Public Shared gIoSignalClosingFlg As Boolean
    ''' <summary>
    ''' A plain Integer counter that starts at 0. Nothing in this class resets it or limits its
    ''' range.
    ''' </summary>
    Public Shared gCommandCount As Integer


    ''' <summary>
    ''' The speed mode names are Shared fields, not Const, so any code can reassign them.
    ''' Comparisons against them only see the current value.
    ''' </summary>
    Public Shared SpeedModeConstant As String = "Constant"
    Public Shared SpeedModeTrapezoid1 As String = "Trapezoid1"
    Public Shared SpeedModeTrapezoid2 As String = "Trapezoid2"
    Public Shared SpeedModeTrapezoid3 As String = "Trapezoid3"
    Public Shared SpeedModeCurve1 As String = "S-Curve1"
    Public Shared SpeedModeCurve2 As String = "S-Curve2"


#Region "プログラム実行用"

    ''プログラム一貫性チェックフラグ
    Public Shared mProgramConsistency_CheckFlag As Boolean = False

    ''プログラムファイルが開きましたかのチェックフラグ　
    Public Shared mProgramFileOpenFlag As Boolean = False

    ''プログラムがテストモードのチェック
    Public Shared mProgramTestModeFlag As Boolean = False


    ''プログラムが実行するモーターの軸なのか？
    Public Shared gProgramSlctXAxis As Boolean = False

    ''プログラムが実行するモーターの軸なのか？
    Public Shared gProgramSlctYAxis As Boolean = False

    '2軸も選抜しましたかのフラグ
    Public Shared gProgramInterpolationFlg As Boolean = False

    ''プログラムDBのダウンロードFlg　
    'TRUE : プログラムDBのダウンロードを実行中（通信中）
    'FALSE: プログラムDBのダウンロードでない（通信中でない）
    Public Shared gProgramDownloadMode As Boolean = False

    '' ComCfgX VaueLost Pulse_Scaleの消えた場合に、FlgがTRUEにする、修正ボタンを押す時にTRUEにする
    Public Shared gConfigurationPulseScaleEditFlg As Boolean = False
    ''' <summary>
    ''' This is the Y twin of the pulse-scale edit flag and starts False.
    ''' </summary>
    Public Shared gConfigurationPulseScaleEditFlgY As Boolean = False

    '' ComCfgX VaueLost Pulse_Scaleの消えた場合に、View
    Public Shared gOpenFileName As String = ""

    ' 出力信号をプログラムに保存する。
    Public Shared gProgramCommandsX(1002) As String
    ''' <summary>
    ''' The number is the upper bound, so X holds 1003 slots (0 to 1002) and Y holds 1002 (0 to
    ''' 1001). A loop over both axes must use each array's own length.
    ''' </summary>
    Public Shared gProgramCommandsY(1001) As String
    ''' <summary>
    ''' Both empty flags start True, marking that no program commands have been stored for either
    ''' axis yet.
    ''' </summary>
    Public Shared gProgramCommandsX_EmptyFlag As Boolean = True
    Public Shared gProgramCommandsY_EmptyFlag As Boolean = True

    ''' <summary>
    ''' The upper bound 10 gives 11 integer slots, indexed 0 to 10, all starting at 0.
    ''' </summary>
    Public Shared gOutSignalStatus(10) As Integer

#End Region

#Region "Ⅹ軸の駆動速度５段階目"
    ''' <summary>
    ''' The fifth drive speed for X starts at 0.
    ''' </summary>
    Public Shared gDriveSpeed5X As Integer = 0
#End Region

#Region "Y軸の駆動速度５段階目"
    ''' <summary>
    ''' The fifth drive speed for Y starts at 0.
    ''' </summary>
    Public Shared gDriveSpeed5Y As Integer = 0
#End Region

#Region "軸を選択します"
    ''' <summary>
    ''' The axis-selection flags for the drive speed start False, so no axis is selected.
    ''' </summary>
    Public Shared gDriveSpeedSelctAxisX As Boolean = False
#End Region

#Region "軸を選択します"
    ''' <summary>
    ''' The Y selection flag is kept separately from X, so both axes can be selected at once.
    ''' </summary>
    Public Shared gDriveSpeedSelctAxisY As Boolean = False
#End Region


#Region "２軸を場合に行うベース"
    'True 選択、たFalse選択なし
    Public Shared gDriveSpeedSelctFlag As Boolean = False
#End Region


    'ヘルプ送り等に使うユニットネーム
    Public Shared gUnitProgramName As String = ""


End Class
