' Declares the designer-managed members of a Windows Forms window and the constants the rest of
' the partial class shares. The members are a menu, one group box of labels, buttons, text boxes
' and a check box, and a timer. The constants cover language selection, limits, a COM device name,
' a number format, pulse-count bounds, and command text addressed to the X axis. Dispose releases
' the designer's component container before the base form tears down its controls. The WMI result
' field and the version-window field hold state that other members of the class assign and read.
Imports System.ComponentModel
Imports System.Threading
Imports System.Management


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if releasing the container throws, so the
        ' form's own handles are still freed.
        Try
            ' Components are released only on an explicit Dispose (disposing True). On the
            ' finalizer path they are skipped, and the Nothing check covers a form that never
            ' created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form then disposes its child controls and window handle; calling it last
            ' keeps the container's components alive until they are released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods elsewhere in the class attach to these controls' events through
    ''' Handles clauses, and reassigning a field moves those handlers to the new instance.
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
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update these labels
    ''' and buttons without marshalling.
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

    ''// 言語設定
    Public Const Jpn_Language As String = "Jpn"
    Public Const Eng_Language As String = "Eng"
    ''' <summary>
    ''' Language is a Const bound to the Japanese value, so switching to English means editing this
    ''' line and rebuilding; it cannot change at run time.
    ''' </summary>
    Public Const Language As String = Jpn_Language

    Public Const UnitMax As Integer = 1
    Public Const LingBuffMax As Integer = 199

    Public Const ComName As String = "NOVA electronics MD Series USB to RS232C Converter Virtual COM Port"

    Public Const CmdXAxis As String = "X"

    ''' <summary>
    ''' The format "#,0" groups thousands and shows no decimals, so 1234567 formats as "1,234,567",
    ''' using the current culture's separator.
    ''' </summary>
    Public Const FormattingConst As String = "#,0"

    ''' <summary>
    ''' The bounds are one inside the Int32 range on each side (2147483647 and -2147483648).
    ''' Declaring them As Long lets an out-of-range input parsed as Long be compared without
    ''' overflowing first.
    ''' </summary>
    Public Const CmdMovingPulseMinValue As Long = -2147483646
    Public Const CmdMovingPulseMaxValue As Long = 2147483646

    Public Const ModHardwareLimitActiveLevelX As Short = 0

    Private _ThreadEnd As Boolean

    ''' <summary>
    ''' Each mnemonic is the first three characters of the matching full command below, e.g. "SPD"
    ''' and "SPD X ".
    ''' </summary>
    Public Const CmdCommRSP As String = "RSP"
    Public Const CmdCommPRG As String = "PRG"
    Public Const CmdCommSTA As String = "STA"
    Public Const CmdCommPSP As String = "PSP"
    Public Const CmdCommEDP As String = "EDP"
    Public Const CmdCommPRS As String = "PRS"
    Public Const CmdCommPSE As String = "PSE"
    Public Const CmdCommABS As String = "ABS"
    Public Const CmdCommINC As String = "INC"
    Public Const CmdCommABA As String = "ABA"
    Public Const CmdCommICA As String = "ICA"
    Public Const CmdCommCNT As String = "CNT"
    Public Const CmdCommSST As String = "SST"
    Public Const CmdCommIST As String = "IST"
    Public Const CmdCommHOM As String = "HOM"
    Public Const CmdCommSPD As String = "SPD"
    Public Const CmdCommOUT As String = "OUT"
    Public Const CmdCommOTP As String = "OTP"
    Public Const CmdCommPOS As String = "POS"
    Public Const CmdCommSSP As String = "SSP"
    Public Const CmdCommPST As String = "PST"
    Public Const CmdCommRST As String = "RST"
    Public Const CmdCommHOF As String = "HOF"
    Public Const CmdCommHON As String = "HON"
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

    ''' <summary>
    ''' Query strings end at the axis letter, while SPD, ABS and INC end with a space and the CNT
    ''' pair with a sign, so a value concatenated after them follows the separator. For example,
    ''' CmdMsgINC &amp; "1000" gives "INC X 1000" and CmdMsgCNTm &amp; "" gives "CNT X -". RVR, RIN
    ''' and RST carry no axis letter.
    ''' </summary>
    Public Const CmdMsgSPG As String = "SPG X"
    Public Const CmdMsgRSD As String = "RSD X"
    Public Const CmdMsgRLP As String = "RLP X"
    Public Const CmdMsgRRP As String = "RRP X"
    Public Const CmdMsgRDR As String = "RDR X"
    Public Const CmdMsgRDT As String = "RDT X"
    Public Const CmdMsgRVR As String = "RVR"
    Public Const CmdMsgRIN As String = "RIN"
    Public Const CmdMsgSPD As String = "SPD X "
    Public Const CmdMsgABS As String = "ABS X "
    Public Const CmdMsgINC As String = "INC X "
    Public Const CmdMsgCNTp As String = "CNT X +"
    Public Const CmdMsgCNTm As String = "CNT X -"
    Public Const CmdMsgHOM As String = "HOM X"
    Public Const CmdMsgSST As String = "SST X"
    Public Const CmdMsgRST As String = "RST"
    Public Const CmdMsgHOF As String = "HOF X"
    Public Const CmdMsgHON As String = "HON X"

    ''' <summary>
    ''' The codes are Strings, so any comparison is textual: "44" matches only that exact text, not
    ''' "044" or the number 44.
    ''' </summary>
    Public Const CmdTypeABS As String = "37"
    Public Const CmdTypeINC As String = "38"
    Public Const CmdTypeABA As String = "39"
    Public Const CmdTypeICA As String = "40"
    Public Const CmdTypeCNT As String = "41"
    Public Const CmdTypeHOM As String = "44"

    ''// コントローラーの使用数

    ''// COMポートの使用数
    Public gPrcSrc As ManagementObjectCollection

    ''' <summary>バージョン情報ウィンドウ</summary>
    Private mFrmVersion As MD5130D_Version_Information

End Class
