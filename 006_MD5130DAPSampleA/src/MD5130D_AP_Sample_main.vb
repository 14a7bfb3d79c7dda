' Declares a Windows Forms main window: it owns the menu, group box, labels, buttons and text
' boxes of a single control screen, plus public constants for command mnemonics, display strings,
' numeric formats and buffer sizes. The form and its components container are released together
' through the Dispose override. The constants are Public Const, so other code can read them
' through the class name without an instance. The command-message strings pair a mnemonic with the
' X axis letter, and the command-type values are held as digit strings.
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws,
        ' so the form's own window handle is still released.
        Try
            ' When disposing is False the call comes from finalization, and managed components
            ' must not be touched. components stays Nothing if the designer never created a
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls with Handles clauses. The
    ''' Lbl_..._DriveRed and Lbl_..._DriveGray fields come in matching pairs for the X drive and for
    ''' INC, ABS, HOM, CNT, HLMTP and HLMTM.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TS_MenuItem_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_File_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Display_screen_No_1 As System.Windows.Forms.GroupBox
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
    Friend WithEvents Btn_Start_HOM_Screen_No1 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Btn_Stop_SST_Screen_No1 As System.Windows.Forms.Button
    Friend WithEvents Btn_Start_RST_Screen_No1 As System.Windows.Forms.Button
    Friend WithEvents Lbl_Screen_No1DriveXGray As System.Windows.Forms.Label
    Friend WithEvents Btn_Set_SPD_Screen_No1 As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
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

    '// Language 対応用
    Public Const Jpn_Language As String = "Jpn"
    ''' <summary>
    ''' Eng_Language is declared, but Language below is fixed to Jpn_Language. Switching languages
    ''' means editing that constant and recompiling.
    ''' </summary>
    Public Const Eng_Language As String = "Eng"
    ''' <summary>
    ''' Because Language is Const, any comparison such as Language = Eng_Language is settled at
    ''' compile time and cannot change while the program runs.
    ''' </summary>
    Public Const Language As String = Jpn_Language


    '// Public constants     （値の変更によるエラーを防ぐために Constにしています）
    Public Const UnitMax As Integer = 1                 'デフォルトのUnit数
    ''' <summary>
    ''' If this value is used as a VB array upper bound, Dim buf(LingBuffMax) yields 200 elements,
    ''' indexed 0 through 199, not 199.
    ''' </summary>
    Public Const LingBuffMax As Integer = 199           '受信バッファーのサイズ（コマンドによってサイズが異なる）

    '/* COM_NAMEは, ユーザ様環境に一致するものに変更してください. */
    '/* USBタイプ1～3以外は, ユーザ様自身でご調査ください. */

    Public Const CmdXAxis As String = "X"   'Ｘ軸

    ''' <summary>
    ''' With this pattern, 1234567.ToString(FormattingConst) gives "1,234,567", -1500 gives
    ''' "-1,500", 0 gives "0", and 12.6 rounds to "13". The group separator follows the current
    ''' culture.
    ''' </summary>
    Public Const FormattingConst As String = "#,0"  '数値のフォーマットパターン

    '//Work parameter range

    '//Limit signals active level setting
    Public Const ModHardwareLimitActiveLevelX As Short = &H0        ' Active Level L


    '// Sequence thread

    '//Command definitions （値の変更によるエラーを防ぐために Constにしています）

    ' Answer receive command
    Public Const CmdCommRSP As String = "RSP"

    ' Program command
    Public Const CmdCommPRG As String = "PRG"
    ''' <summary>
    ''' Each command constant's value equals the three letters after CmdComm, for example CmdCommSTA
    ''' = "STA". Keep the name and the value in step when adding commands.
    ''' </summary>
    Public Const CmdCommSTA As String = "STA"
    Public Const CmdCommPSP As String = "PSP"
    Public Const CmdCommEDP As String = "EDP"
    Public Const CmdCommPRS As String = "PRS"
    Public Const CmdCommPSE As String = "PSE"

    ' Step command
    Public Const CmdCommABS As String = "ABS"
    Public Const CmdCommINC As String = "INC"
    Public Const CmdCommABA As String = "ABA"
    Public Const CmdCommICA As String = "ICA"
    Public Const CmdCommCNT As String = "CNT"
    Public Const CmdCommSST As String = "SST"
    Public Const CmdCommIST As String = "IST"
    Public Const CmdCommHOM As String = "HOM"
    Public Const CmdCommSPD As String = "SPD"

    ' Pattern command
    Public Const CmdCommOUT As String = "OUT"
    Public Const CmdCommOTP As String = "OTP"
    Public Const CmdCommPOS As String = "POS"

    ' Counter command
    Public Const CmdCommSSP As String = "SSP"
    Public Const CmdCommPST As String = "PST"
    Public Const CmdCommRST As String = "RST"

    ' Limit signal command
    Public Const CmdCommHOF As String = "HOF"
    Public Const CmdCommHON As String = "HON"

    ' Setting command
    Public Const CmdCommSAP As String = "SAP"
    Public Const CmdCommSLP As String = "SLP"
    Public Const CmdCommSRP As String = "SRP"
    Public Const CmdCommSPG As String = "SPG"
    Public Const CmdCommRSD As String = "RSD"
    Public Const CmdCommRLP As String = "RLP"
    Public Const CmdCommRRP As String = "RRP"
    Public Const CmdCommROT As String = "ROT"
    Public Const CmdCommRIN As String = "RIN"
    Public Const CmdCommRDR As String = "RDR"
    Public Const CmdCommRDT As String = "RDT"
    Public Const CmdCommRPE As String = "RPE"
    Public Const CmdCommRVR As String = "RVR"
    Public Const CmdCommEEV As String = "EEV"


    ' //リスト用、表示用の文字列
    Public Const CmdMsgSPG As String = "SPG X"      '"Speed table displaying (coordinated speed table)"
    Public Const CmdMsgRSD As String = "RSD X"      '"Reference speed setting"
    Public Const CmdMsgRLP As String = "RLP X"      '"Software limit (hi)"
    Public Const CmdMsgRRP As String = "RRP X"      '"Software limit (low)"
    Public Const CmdMsgRDR As String = "RDR X"      '"Motor resolution"
    Public Const CmdMsgRDT As String = "RDT X"      '"Driver type"
    ''' <summary>
    ''' RVR, RIN and RST carry no axis letter, unlike the other messages here.
    ''' </summary>
    Public Const CmdMsgRVR As String = "RVR"        '"Version information reference"
    Public Const CmdMsgRIN As String = "RIN"        '"Unit information reference (Initialize)"
    Public Const CmdMsgABS As String = "ABS X "     '"Absolute position driving"
    Public Const CmdMsgINC As String = "INC X "     '"Relative position driving"
    Public Const CmdMsgCNTp As String = "CNT X +"   '"Continuous driving (+) (CCW)"
    Public Const CmdMsgCNTm As String = "CNT X -"   '"Continuous driving (-) (CW)"
    Public Const CmdMsgSST As String = "SST X"      '"Stop"
    Public Const CmdMsgRST As String = "RST"        '"Reset (Rest the error)"

    ' Command type
    Public Const CmdTypeABS As String = "37"
    Public Const CmdTypeINC As String = "38"
    Public Const CmdTypeABA As String = "39"
    Public Const CmdTypeICA As String = "40"
    Public Const CmdTypeCNT As String = "41"
    Public Const CmdTypeHOM As String = "44"


    '// スレッドから更新する為、グローバル変数にする。（ListBox用）

    'バージョン情報用フォームへの参照
End Class
