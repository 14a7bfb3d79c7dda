' Declares the fixed data for a form that drives a two-axis (X and Y) motion controller reached
' through a named virtual COM port, and holds the form's designer-managed controls. The constants
' group into three-letter command codes, ready-made message strings that join a code with an axis
' letter, and two-digit type codes kept as strings. The control fields come in matching X and Y
' sets of buttons, text boxes and Gray/Red label pairs, grouped under Display_X and Display_Y.
' Dispose releases the designer's component container before the base Form cleanup.
Option Explicit On


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MD5230D_AP_Sample_main
    Inherits System.Windows.Forms.Form

#Region "コンスタント定数宣言"
    ''' <summary>
    ''' Language is fixed at compile time to one of these two keys, so switching the display
    ''' language means changing that constant and rebuilding.
    ''' </summary>
    Public Const Jpn_Language As String = "Jpn"
    Public Const Eng_Language As String = "Eng"

    '言語選択設定
    Public Const Language As String = Jpn_Language

    'ユニット数設定  ２枚使っているため 「0～1」を設定する
    Public Const UnitMax As Integer = 1

    '通信時のバッファ数確認
    Public Const LingBuffMax As Integer = 199


    ' デバイスマネージャでの表示名と完全一致の Virtual COM Port を指定する。 
    Public Const ComName As String = "NOVA electronics MD Series USB to RS232C Converter Virtual COM Port"

    'コマンド文字の定数
    Public Const CmdXAxis As String = "X"           '軸名
    ''' <summary>
    ''' The axis letters here match the letter embedded in each CmdMsg string below, so a new axis
    ''' needs both a letter constant and its own set of message strings.
    ''' </summary>
    Public Const CmdYAxis As String = "Y"           '軸名

    'フォーマット文字の定数
    Public Const FormattingConst As String = "#,0"  'フォーマット文字

    '相対移動最小パルス値(単位:pls)
    Public Const CmdMovingPulseMinValue As Long = -2147483646

    '相対移動最大パルス値(単位:pls)
    Public Const CmdMovingPulseMaxValue As Long = 2147483646

    'ＨＯＭ動作→ソフトリミット＋－の有効状況設定 (設定値 0:有効 1:無効)
    Public Const ModHardwareLimitActiveLevelX As Short = 0
    ''' <summary>
    ''' X and Y both use 0, the enabled value under the 0/1 convention in the comment above, so the
    ''' two axes start with the same setting.
    ''' </summary>
    Public Const ModHardwareLimitActiveLevelY As Short = 0

#End Region


#Region "コマンドコード定数宣言"

#Region "Header Const (Comm Process)"
    'コマンドコード(Comm Process) 
    Public Const CmdCommRSP As String = "RSP"       'Reset Servo Parameter
    ''' <summary>
    ''' Codes in this region and the next are three-letter mnemonics with no axis letter; the axis
    ''' is added separately, as the CmdMsg strings show.
    ''' </summary>
    Public Const CmdCommPRG As String = "PRG"       'Program Run
    Public Const CmdCommSTA As String = "STA"       'Output Status
    Public Const CmdCommPSP As String = "PSP"       'Program Step Position Set
    Public Const CmdCommEDP As String = "EDP"       'End Program
    Public Const CmdCommPRS As String = "PRS"       'Program Step
    Public Const CmdCommPSE As String = "PSE"       'Program Step End

#End Region

#Region "Header Const (One Shot Process)"
    'コマンドコード(One Shot Process)
    Public Const CmdCommABS As String = "ABS"       'Absolute Mode
    Public Const CmdCommINC As String = "INC"       'Incremental Mode
    Public Const CmdCommABA As String = "ABA"       'Absolute Mode Continuous
    Public Const CmdCommICA As String = "ICA"       'Incremental Mode Continuous
    Public Const CmdCommCNT As String = "CNT"       'Continuous
    Public Const CmdCommSST As String = "SST"       'Slow Stop
    Public Const CmdCommIST As String = "IST"       'Immediate Stop
    Public Const CmdCommHOM As String = "HOM"       'Home
    Public Const CmdCommSPD As String = "SPD"       'Set Speed
    Public Const CmdCommOUT As String = "OUT"       'User Output
    Public Const CmdCommOTP As String = "OTP"       'Output PPC
    ''' <summary>
    ''' POS is the only code in this list with no description beside it.
    ''' </summary>
    Public Const CmdCommPOS As String = "POS"
    Public Const CmdCommSSP As String = "SSP"       'Set Software Soft Limit Positive
    Public Const CmdCommPST As String = "PST"       'Program Step Position
    Public Const CmdCommRST As String = "RST"       'Reset Step Number
    Public Const CmdCommHOF As String = "HOF"       'Home Free
    Public Const CmdCommHON As String = "HON"       'Homing out Near Limit
    Public Const CmdCommSAP As String = "SAP"       'Set Acc/Dec Profile
    Public Const CmdCommSLP As String = "SLP"       'Set Low Speed Limit
    Public Const CmdCommSRP As String = "SRP"       'Set Rotate Pulse
    Public Const CmdCommSPG As String = "SPG"       'Set Parameter Select
    Public Const CmdCommRSD As String = "RSD"       'Read Starting and Driving Speed
    Public Const CmdCommRLP As String = "RLP"       'Read Low Speed Limit Pulse
    Public Const CmdCommRRP As String = "RRP"       'Read Rotate Pulse
    Public Const CmdCommROT As String = "ROT"       'Read Output Information
    Public Const CmdCommRIN As String = "RIN"       'Read Input Information
    Public Const CmdCommRDR As String = "RDR"       'Read Driving Information
    Public Const CmdCommRDT As String = "RDT"       'Read Different Information
    Public Const CmdCommRPE As String = "RPE"       'Read PPC Error Code
    Public Const CmdCommRVR As String = "RVR"       'Read Version
    ''' <summary>
    ''' EEV closes the code list; the CmdMsg strings that follow are full command texts rather than
    ''' bare codes.
    ''' </summary>
    Public Const CmdCommEEV As String = "EEV"       'Reading Error
    'メッセージ文字定数
    Public Const CmdMsgSPG As String = "SPG"         'Set Parameter Select
    ''' <summary>
    ''' RSD is a read command, so this message names only the axis and takes no value after it.
    ''' </summary>
    Public Const CmdMsgRSDX As String = "RSD X"      'Read Starting and Driving Speed X
    Public Const CmdMsgRLP As String = "RLP"         'Read Low Speed Limit Pulse
    Public Const CmdMsgRRP As String = "RRP"         'Read Rotate Pulse 
    Public Const CmdMsgRDR As String = "RDR"         'Read Driving Information 
    ''' <summary>
    ''' Unlike the other messages, this one names both axes in one string, separated by a comma.
    ''' </summary>
    Public Const CmdMsgRDT As String = "RDT X,Y"     'Read Different Information
    Public Const CmdMsgRVR As String = "RVR"         'Read Version
    Public Const CmdMsgRIN As String = "RIN"         'Read Input Information
    ''' <summary>
    ''' The trailing space leaves room for a value to be appended, for example "SPD X " &amp; "500"
    ''' gives "SPD X 500". SPD, ABS and INC messages end in a space, while the stop and home
    ''' messages do not.
    ''' </summary>
    Public Const CmdMsgSPD As String = "SPD X "      'Set Speed X
    Public Const CmdMsgABS As String = "ABS X "      'Absolute Mode X
    Public Const CmdMsgINC As String = "INC X "      'Incremental Mode X
    ''' <summary>
    ''' Direction is carried by the final + or - sign, so the plus and minus continuous moves need
    ''' separate strings.
    ''' </summary>
    Public Const CmdMsgCNTp As String = "CNT X +"    'Continuous X +
    Public Const CmdMsgCNTm As String = "CNT X -"    'Continuous X -
    Public Const CmdMsgHOM As String = "HOM X"       'Home X
    Public Const CmdMsgSST As String = "SST X"       'Slow Stop X
    Public Const CmdMsgHOF As String = "HOF X"       'Home Free X
    Public Const CmdMsgHON As String = "HON X"       'Homing out Near Limit X
    ''' <summary>
    ''' The Y messages mirror the X set, with the same trailing-space rule, so edits to one axis's
    ''' strings should be repeated for the other.
    ''' </summary>
    Public Const CmdMsgRSDY As String = "RSD Y"      'Read Starting and Driving Speed Y
    Public Const CmdMsgSPDY As String = "SPD Y "     'Set speed Y
    Public Const CmdMsgABSY As String = "ABS Y "     'Absolute Mode Y
    Public Const CmdMsgINCY As String = "INC Y "     'Incremental Mode Y
    Public Const CmdMsgCNTpY As String = "CNT Y +"   'Continuous Y +
    Public Const CmdMsgCNTmY As String = "CNT Y -"   'Continuous Y -
    Public Const CmdMsgHOMY As String = "HOM Y"      'Home Y
    Public Const CmdMsgSSTY As String = "SST Y"      'Slow Stop Y
    Public Const CmdMsgHOFY As String = "HOF Y"      'Home Free Y
    Public Const CmdMsgHONY As String = "HON Y"      'Homing out Near Limit Y

    ''' <summary>
    ''' RST has no axis letter, which matches the single, axis-independent Btn_Start_RST button.
    ''' </summary>
    Public Const CmdMsgRST As String = "RST"         'Reset Step Number
#End Region

#Region "" '定数定義
    ''' <summary>
    ''' These codes are strings, not numbers, so any comparison against them is a text comparison.
    ''' The values are not consecutive.
    ''' </summary>
    Public Const CmdTypeABS As String = "37"             ':Absolute
    Public Const CmdTypeINC As String = "38"             ': Incremental
    Public Const CmdTypeABA As String = "39"             'Absolute Mode Continuous
    Public Const CmdTypeICA As String = "40"             'Incremental Mode Continuous 
    Public Const CmdTypeCNT As String = "41"             'Continuous
    Public Const CmdTypeHOM As String = "44"             'Home 

#End Region

#End Region

#Region "コマンドリストの並び順定義"

    'ソフトリミット＋－で停止命令が有効or無効にする判断フラグ

    Public gPrcSrc As System.Management.ManagementObjectCollection

#End Region

    ''' <summary>
    ''' Declared without New, so it stays Nothing until some code assigns it.
    ''' </summary>
    Private mFrmVersion As MD5130D_Version_Information

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose runs even if disposing the components throws.
        Try
            ' disposing is True only for an explicit Dispose call, so the container is left alone
            ' during finalization. components stays Nothing when the designer created no
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposes its child controls and its window handle.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls through Handles clauses.
    ''' Reassigning a field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TS_MenuItem_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_File_Exit As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Display_X groups the X-axis controls. The fields that follow, up to the version menu item,
    ''' are its contents.
    ''' </summary>
    Friend WithEvents Display_X As System.Windows.Forms.GroupBox
    Friend WithEvents Lab_UnitStatus_X As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Lab_RLP_X As System.Windows.Forms.Label
    Friend WithEvents Lab_RRP_X As System.Windows.Forms.Label
    Friend WithEvents Btn_Start_INC_X As System.Windows.Forms.Button
    Friend WithEvents Btn_Start_ABS_X As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Txt_INC_X As System.Windows.Forms.TextBox
    Friend WithEvents Txt_ABS_X As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Btn_Start_CNTm_X As System.Windows.Forms.Button
    Friend WithEvents Btn_Start_HOM_X As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Btn_Stop_SST_X As System.Windows.Forms.Button
    Friend WithEvents Btn_Start_CNTp_X As System.Windows.Forms.Button
    Friend WithEvents Chk_MotorFree_X As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_Start_RST As System.Windows.Forms.Button
    ''' <summary>
    ''' Indicators come in Gray/Red label pairs: overall drive, INC, ABS, HOM, CNT, and the HLMTP
    ''' and HLMTM limits, each for X and Y.
    ''' </summary>
    Friend WithEvents Lbl_DriveXGray As System.Windows.Forms.Label
    Friend WithEvents Btn_Set_SPD_X As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Txt_SPD_X As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update these labels
    ''' directly without Invoke.
    ''' </summary>
    Friend WithEvents Timer_Screen_No_1 As System.Windows.Forms.Timer
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Lab_SPG_X As System.Windows.Forms.Label
    Friend WithEvents Lbl_DriveXRed As System.Windows.Forms.Label
    Friend WithEvents Lbl_INC_DriveGrayX As System.Windows.Forms.Label
    Friend WithEvents Lbl_ABS_DriveRedX As System.Windows.Forms.Label
    Friend WithEvents Lbl_ABS_DriveGrayX As System.Windows.Forms.Label
    Friend WithEvents Lbl_HOM_DriveRedX As System.Windows.Forms.Label
    Friend WithEvents Lbl_HOM_DriveGrayX As System.Windows.Forms.Label
    Friend WithEvents Lbl_CNT_DriveRedX As System.Windows.Forms.Label
    Friend WithEvents Lbl_CNT_DriveGrayX As System.Windows.Forms.Label
    Friend WithEvents Lbl_INC_DriveRedX As System.Windows.Forms.Label
    Friend WithEvents Lbl_HLMTP_DriveXRed As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_HLMTP_DriveXGray As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Lbl_HLMTM_DriveXGray As System.Windows.Forms.Label
    Friend WithEvents Lbl_HLMTM_DriveXRed As System.Windows.Forms.Label
    ''' <summary>
    ''' This menu item keeps its Japanese name. Handles clauses must spell it exactly as written
    ''' here.
    ''' </summary>
    Friend WithEvents ヘルプHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SampleA_TsmiVersion As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Display_Y holds the Y-axis counterparts of the Display_X controls, with a Y suffix in place
    ''' of X.
    ''' </summary>
    Friend WithEvents Display_Y As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each axis has its own motor-free check box, so X and Y can be set independently.
    ''' </summary>
    Friend WithEvents Chk_MotorFree_Y As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Lab_SPG_Y As System.Windows.Forms.Label
    Friend WithEvents Btn_Set_SPD_Y As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Txt_SPD_Y As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Stop_SST_Y As System.Windows.Forms.Button
    Friend WithEvents Btn_Start_CNTp_Y As System.Windows.Forms.Button
    Friend WithEvents Btn_Start_CNTm_Y As System.Windows.Forms.Button
    Friend WithEvents Btn_Start_HOM_Y As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Btn_Start_INC_Y As System.Windows.Forms.Button
    Friend WithEvents Btn_Start_ABS_Y As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Txt_INC_Y As System.Windows.Forms.TextBox
    Friend WithEvents Txt_ABS_Y As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Lbl_INC_DriveGrayY As System.Windows.Forms.Label
    Friend WithEvents Lbl_CNT_DriveGrayY As System.Windows.Forms.Label
    Friend WithEvents Lbl_HOM_DriveGrayY As System.Windows.Forms.Label
    Friend WithEvents Lbl_INC_DriveRedY As System.Windows.Forms.Label
    Friend WithEvents Lbl_CNT_DriveRedY As System.Windows.Forms.Label
    Friend WithEvents Lbl_HOM_DriveRedY As System.Windows.Forms.Label
    Friend WithEvents Lbl_ABS_DriveGrayY As System.Windows.Forms.Label
    Friend WithEvents Lbl_ABS_DriveRedY As System.Windows.Forms.Label
    Friend WithEvents Lbl_DriveYGray As System.Windows.Forms.Label
    Friend WithEvents Lbl_DriveYRed As System.Windows.Forms.Label
    Friend WithEvents Lab_RRP_Y As System.Windows.Forms.Label
    Friend WithEvents Lab_RLP_Y As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' Lab_UnitStatus_Y is the Y counterpart of Lab_UnitStatus_X; each axis group shows its own
    ''' status.
    ''' </summary>
    Friend WithEvents Lab_UnitStatus_Y As System.Windows.Forms.Label
    Friend WithEvents Lbl_HLMTP_DriveYGray As System.Windows.Forms.Label
    Friend WithEvents Lbl_HLMTM_DriveYGray As System.Windows.Forms.Label
    Friend WithEvents Lbl_HLMTP_DriveYRed As System.Windows.Forms.Label
    Friend WithEvents Lbl_HLMTM_DriveYRed As System.Windows.Forms.Label
    ''' <summary>
    ''' Display_UnitName is a separate group box outside the two axis groups.
    ''' </summary>
    Friend WithEvents Display_UnitName As System.Windows.Forms.GroupBox

End Class
