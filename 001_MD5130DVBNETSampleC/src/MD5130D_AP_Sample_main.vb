' Declares the main window of a sample that drives a single X axis. It holds the window's
' controls, the command words and the message strings built from them, and the numeric
' command-type codes. The mnemonic constants are bare three-letter words. The message constants
' add the axis letter and, for some commands, a trailing space or a direction sign, so one string
' gives a ready command prefix. Dispose releases the designer's component container before the
' base form cleans up.
Imports System.IO.Ports
Imports System.Threading
Imports System.Net.Sockets
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for designer-created components such as the timer, released in Dispose. It stays
    ''' Nothing if the designer adds no such component.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets any handler that names one of these controls in a Handles clause attach
    ''' itself as soon as the field is assigned.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TS_MenuItem_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_File_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Display_screen_No_1 As System.Windows.Forms.GroupBox
    Friend WithEvents Lab_UnitStatus_Screen_No1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Lab_RLP_Screen_No1 As System.Windows.Forms.Label
    Friend WithEvents Lab_RRP_Screen_No1 As System.Windows.Forms.Label
    Friend WithEvents Btn_Start_INC_Screen_No1 As System.Windows.Forms.Button
    Friend WithEvents Btn_Start_ABS_Screen_No1 As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Txt_INC_Screen_No1 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_ABS_Screen_No1 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Btn_Start_CNTm_Screen_No1 As System.Windows.Forms.Button
    Friend WithEvents Btn_Start_HOM_Screen_No1 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Btn_Stop_SST_Screen_No1 As System.Windows.Forms.Button
    Friend WithEvents Btn_Start_CNTp_Screen_No1 As System.Windows.Forms.Button
    Friend WithEvents Chk_MotorFree_Screen_No1 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_Start_RST_Screen_No1 As System.Windows.Forms.Button
    Friend WithEvents Lbl_Screen_No1DriveXGray As System.Windows.Forms.Label
    Friend WithEvents Btn_Set_SPD_Screen_No1 As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Txt_RSD_Screen_No1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can update these labels
    ''' and buttons directly without marshalling.
    ''' </summary>
    Friend WithEvents Timer_Screen_No_1 As System.Windows.Forms.Timer
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Lab_SPG_Screen_No1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Screen_No1DriveXRed As System.Windows.Forms.Label
    Friend WithEvents Lbl_Screen_No1_INC_DriveGray As System.Windows.Forms.Label
    Friend WithEvents Lbl_Screen_No1_ABS_DriveRed As System.Windows.Forms.Label
    Friend WithEvents Lbl_Screen_No1_ABS_DriveGray As System.Windows.Forms.Label
    Friend WithEvents Lbl_Screen_No1_HOM_DriveRed As System.Windows.Forms.Label
    Friend WithEvents Lbl_Screen_No1_HOM_DriveGray As System.Windows.Forms.Label
    Friend WithEvents Lbl_Screen_No1_CNT_DriveRed As System.Windows.Forms.Label
    Friend WithEvents Lbl_Screen_No1_CNT_DriveGray As System.Windows.Forms.Label
    Friend WithEvents Lbl_Screen_No1_INC_DriveRed As System.Windows.Forms.Label
    Friend WithEvents Lbl_Screen_No1_HLMTP_DriveRed As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Screen_No1_HLMTP_DriveGray As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Screen_No1_HLMTM_DriveGray As System.Windows.Forms.Label
    Friend WithEvents Lbl_Screen_No1_HLMTM_DriveRed As System.Windows.Forms.Label
    Friend WithEvents ヘルプHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SampleA_TsmiVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label

#Region "定数定義"
    ''' <summary>
    ''' Language is a Const fixed to the Japanese value, so switching to English means changing it
    ''' and recompiling.
    ''' </summary>
    Public Const Jpn_Language As String = "Jpn"  'Language】Japanese
    Public Const Eng_Language As String = "Eng"  'Language】English
    Public Const Language As String = Jpn_Language 'Language定数設定
    Public Const UnitMax As Integer = 1 'Unit数定数設定 MD2000A:1台
    Public Const LingBuffMax As Integer = 199 'UpLoad/DownLoadバッファMAX定数
    Public Const ComName As String = "NOVA electronics MD Series USB to RS232C Converter Virtual COM Port" '情報取得用USBデバイス
    Public Const CmdXAxis As String = "X" 'X軸定数設定
    ''' <summary>
    ''' Custom .NET numeric format with group separators and no decimals, for example 1234567
    ''' formats as "1,234,567" and -5 as "-5".
    ''' </summary>
    Public Const FormattingConst As String = "#,0"
    ''' <summary>
    ''' The limits are symmetric around zero and sit just inside the Int32 range: 2147483646 is one
    ''' below Int32.MaxValue and -2147483646 is two above Int32.MinValue, so either bound still fits
    ''' in an Integer even though the constants are Long.
    ''' </summary>
    Public Const CmdMovingPulseMinValue As Long = -2147483646
    Public Const CmdMovingPulseMaxValue As Long = 2147483646
    Public Const ModHardwareLimitActiveLevelX As Short = 0
    ''' <summary>
    ''' A class-level Dim is Private, and the Boolean starts as False until something sets it.
    ''' </summary>
    Dim _ThreadEnd As Boolean
#End Region

#Region "コマンドリスト定義"
    '行でコマンド定義
    Public Const CmdCommRSP As String = "RSP" 'パルス速度設定コマンド定数定義
    ''' <summary>
    ''' These are bare mnemonics with no axis or operand; the message constants below are the forms
    ''' that carry the axis letter.
    ''' </summary>
    Public Const CmdCommPRG As String = "PRG" 'プログラムコマンド定数定義
    Public Const CmdCommSTA As String = "STA" 'プログラムスタートコマンド定数定義
    Public Const CmdCommPSP As String = "PSP" '一時停止コマンド定数定義
    Public Const CmdCommEDP As String = "EDP" 'プログラム終了コマンド定数定義
    Public Const CmdCommPRS As String = "PRS" '一時停止再開コマンド定数定義
    Public Const CmdCommPSE As String = "PSE" 'プログラム終了コマンド定数定義
    Public Const CmdCommABS As String = "ABS" '絶対座標運転コマンド定数定義
    Public Const CmdCommINC As String = "INC" '増分座標運転コマンド定数定義
    Public Const CmdCommABA As String = "ABA" '絶対軸運転コマンド定数定義
    Public Const CmdCommICA As String = "ICA" '増分軸運転コマンド定数定義
    Public Const CmdCommCNT As String = "CNT" '速度運転コマンド定数定義
    Public Const CmdCommSST As String = "SST" '速度運転停止コマンド定数定義
    Public Const CmdCommIST As String = "IST" '緊急停止コマンド定数定義
    Public Const CmdCommHOM As String = "HOM" '原点復帰コマンド定数定義
    Public Const CmdCommSPD As String = "SPD" '強制運転コマンド定数定義
    Public Const CmdCommOUT As String = "OUT" '立ち上がり信号出力コマンド定数定義
    Public Const CmdCommOTP As String = "OTP" '立ち下り信号出力コマンド定数定義
    Public Const CmdCommPOS As String = "POS" '現在位置設定コマンド定数定義
    Public Const CmdCommSSP As String = "SSP" '現在位置読出しコマンド定数定義
    Public Const CmdCommPST As String = "PST" 'プログラム停止機能設定コマンド定数定義
    Public Const CmdCommRST As String = "RST" '運転停止解除コマンド定数定義
    Public Const CmdCommHOF As String = "HOF" 'フリーモード設定コマンド定数定義
    Public Const CmdCommHON As String = "HON" 'ブレーキ機能ON設定コマンド定数定義
    Public Const CmdCommSAP As String = "SAP" '絶対座標データ書込みコマンド定数定義
    Public Const CmdCommSLP As String = "SLP" '増分座標データ書込みコマンド定数定義
    Public Const CmdCommSRP As String = "SRP" 'リモート速度設定コマンド定数定義
    Public Const CmdCommSPG As String = "SPG" '駆動速度設定コマンド定数定義
    Public Const CmdCommRSD As String = "RSD" '最高速度設定コマンド定数定義
    Public Const CmdCommRLP As String = "RLP" '減速開始位置設定コマンド定数定義
    Public Const CmdCommRRP As String = "RRP" '復帰点位置設定コマンド定数定義
    Public Const CmdCommROT As String = "ROT" '運転回数設定コマンド定数定義
    Public Const CmdCommRIN As String = "RIN" '停止時間設定コマンド定数定義
    Public Const CmdCommRDR As String = "RDR" '駆動速度設定コマンド定数定義
    Public Const CmdCommRDT As String = "RDT" '駆動速度設定コマンド定数定義
    Public Const CmdCommRPE As String = "RPE" '非常停止機能設定コマンド定数定義
    Public Const CmdCommRVR As String = "RVR" '再駆動速度最大設定コマンド定数定義
    Public Const CmdCommEEV As String = "EEV" 'ソフトウェア上極設定コマンド定数定義

#End Region
#Region "コマンド定義"
    '行でコマンド定義
    'ローカルコマンド送信関連定数定義
    Public Const CmdMsgSPG As String = "SPG X"
    ''' <summary>
    ''' Each parameter message pairs a mnemonic with the axis letter "X" from CmdXAxis, written
    ''' literally rather than joined at run time.
    ''' </summary>
    Public Const CmdMsgRSD As String = "RSD X"
    Public Const CmdMsgRLP As String = "RLP X"
    Public Const CmdMsgRRP As String = "RRP X"
    Public Const CmdMsgRDR As String = "RDR X"
    '2015.07.06 Add Strat
    Public Const CmdMsgRDT As String = "RDT X"
    ''' <summary>
    ''' Unlike the neighbouring parameter messages, these two carry no axis letter.
    ''' </summary>
    Public Const CmdMsgRVR As String = "RVR"
    Public Const CmdMsgRIN As String = "RIN"
    '2015.07.06 Add End
    'コマンド一覧定数定義
    Public Const CmdMsgSPD As String = "SPD X "
    ''' <summary>
    ''' The trailing space after the axis letter keeps any text appended to the message separate
    ''' from "X". For example, appending 500 gives "ABS X 500".
    ''' </summary>
    Public Const CmdMsgABS As String = "ABS X "
    Public Const CmdMsgINC As String = "INC X "
    ''' <summary>
    ''' The direction sign follows the axis letter directly, giving "CNT X +" and "CNT X -" for the
    ''' two directions of the same command.
    ''' </summary>
    Public Const CmdMsgCNTp As String = "CNT X +"
    Public Const CmdMsgCNTm As String = "CNT X -"
    Public Const CmdMsgHOM As String = "HOM X"
    Public Const CmdMsgSST As String = "SST X"
    ''' <summary>
    ''' RST has no axis argument here, unlike the stop message SST X above it.
    ''' </summary>
    Public Const CmdMsgRST As String = "RST"
    Public Const CmdMsgHOF As String = "HOF X"
    Public Const CmdMsgHON As String = "HON X"


#End Region

#Region "コマンドタイプ定義"
    'コマンドタイプ定数定義
    Public Const CmdTypeABS As String = "37"
    ''' <summary>
    ''' The command-type codes are Strings, not numbers, so any comparison against them is a text
    ''' comparison. For example, "38" does not equal " 38" or "038".
    ''' </summary>
    Public Const CmdTypeINC As String = "38"
    Public Const CmdTypeABA As String = "39"
    Public Const CmdTypeICA As String = "40"
    Public Const CmdTypeCNT As String = "41"
    Public Const CmdTypeHOM As String = "44"

#End Region

#Region "グローバル変数定義"
    'レスポンステーブル
    'ソフトウェアリミットデフォルト上極値更新完了フラグ

    'ユニット構造体配列
    'USBポートの情報を保持する変数
    Public gPrcSrc As ManagementObjectCollection

#End Region

    ''' <summary>
    ''' Class-level field that starts as Nothing, so it must be created before its members are used.
    ''' </summary>
    Dim mFrmVersion As MD5130D_Version_Information

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this designer-style cleanup by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is disposed only on an explicit dispose call and only if it
        ' exists. The Finally block makes sure the base form's cleanup still runs if that disposal
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
