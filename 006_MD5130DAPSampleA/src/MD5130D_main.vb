' Drives one motor-controller unit from screen 1 of a Windows Forms window over a serial port. At
' startup InitializeForm resets the gUnit table and finds matching virtual COM ports through WMI.
' It opens each port with fixed settings, sends "RVR" and starts the screen timer for unit 1. Each
' button and checkbox handler checks that unit 1's port exists and is open, then sends a
' plain-text command through MD5130D_ComPort.SendCommand_Screen_No_1, which rethrows write errors
' to the handler. The handlers share per-unit state (DriveStatus, MotorFreeActive, SpeedEditFlag)
' through gUnit, and MD5130D_VbStrings supplies the 1-based string slicing used to pull the port
' name out of the device name.
Imports System.IO.Ports
Imports System.Threading
Imports System.Management
Imports MD5130D_AP_Sample_A.MD5130D_AP_Sample_main

Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every screen-1 handler clears this status label before it acts.
    ''' </summary>
    Friend WithEvents Lab_UnitStatus_Screen_No1 As System.Windows.Forms.Label

    ''' <summary>
    ''' The RST handler enables this button again, together with the other CNT button.
    ''' </summary>
    Friend WithEvents Btn_Start_CNTm_Screen_No1 As System.Windows.Forms.Button
    Friend WithEvents Btn_Start_CNTp_Screen_No1 As System.Windows.Forms.Button

    ''' <summary>
    ''' Mirrors gUnit(1).MotorFreeActive; the CheckedChanged handler compares the two to tell user
    ''' clicks from programmatic assignments.
    ''' </summary>
    Friend WithEvents Chk_MotorFree_Screen_No1 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Speed entry; the SPD handler accepts only whole values from 1 to 500000.
    ''' </summary>
    Friend WithEvents Txt_RSD_Screen_No1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Enabled by Timer_Start(1) once unit 1's port opens; handlers disable it when a write raises
    ''' UnauthorizedAccessException.
    ''' </summary>
    Friend WithEvents Timer_Screen_No_1 As System.Windows.Forms.Timer

    ''' <summary>
    ''' コマンドテーブル構造体
    ''' </summary>
    ''' <remarks></remarks>
    Structure CMD_RespStructure
        ''' <summary>
        ''' Response code; the table copy loops stop at the entry whose RspNo is "FF".
        ''' </summary>
        Dim RspNo As String
        Dim ErrMsg As String
        ''' <summary>
        ''' コマンドテーブル　オブジェクト作成
        ''' </summary>
        ''' <param name="RspCode"></param>
        ''' <param name="Emsg"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal RspCode As String, ByVal Emsg As String)
            RspNo = RspCode
            ErrMsg = Emsg
        End Sub
    End Structure

    ''' <summary>
    ''' 入力信号
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum InSignalPos

        ''' <summary>
        ''' ZP
        ''' </summary>
        ''' <remarks></remarks>
        Zp = 15
        ''' <summary>
        ''' ″HOME″端子
        ''' </summary>
        ''' <remarks></remarks>
        Home = 14
        ''' <summary>
        ''' ″ECZ″端子 エンコーダZ相
        ''' </summary>
        ''' <remarks></remarks>
        Ecz = 13
        ''' <summary>
        '''  ″ECA″端子 エンコーダA相
        ''' </summary>
        ''' <remarks></remarks>
        Eca = 12
        ''' <summary>
        ''' ″ECB″端子 エンコーダB相
        ''' </summary>
        ''' <remarks></remarks>
        Ecb = 11
        ''' <summary>
        ''' ″IN0″端子
        ''' </summary>
        ''' <remarks></remarks>
        In0 = 10
        ''' <summary>
        ''' ″IN1″端子
        ''' </summary>
        ''' <remarks></remarks>
        In1 = 9
        ''' <summary>
        ''' LMTP
        ''' </summary>
        ''' <remarks></remarks>
        Lmtp = 8
        ''' <summary>
        ''' LMTM
        ''' </summary>
        ''' <remarks></remarks>
        Lmtm = 7
        ''' <summary>
        ''' EMG
        ''' </summary>
        ''' <remarks></remarks>
        Emg = 6
    End Enum


    ''' <summary>
    ''' One entry per unit, indexed from 1 in InitializeForm, holding the port, its name and the
    ''' UI-facing flags.
    ''' </summary>
    Public Structure UnitStructure
        Dim Id As String
        Dim ComNo As String
        Dim Version As String
        Dim Axis As String
        Dim UnitName As String
        Dim SettingSpeede As String
        ''' <summary>
        ''' Reset to False by InitializeForm and by the RST handler.
        ''' </summary>
        Dim SpeedEditFlag As Boolean
        ''' <summary>
        ''' While True, the HOM handler and the motor-free handler refuse to send commands.
        ''' </summary>
        Dim DriveStatus As Boolean
        ''' <summary>
        ''' Records which of HOF (True) or HON (False) was last requested from the checkbox.
        ''' </summary>
        Dim MotorFreeActive As Boolean
        ''' <summary>
        ''' シリアルポート　オブジェクト
        ''' </summary>
        ''' <remarks></remarks>
        Dim gSerialPort As SerialPort
        ''' <summary>
        ''' Buffer counters and pointers for mCommandBuffer, all zeroed per unit in InitializeForm.
        ''' </summary>
        Dim mWtDataCt As Integer
        Dim mWtBufferDataPt As Integer
        Dim mRdBufferDataPt As Integer

        ''' <summary>
        ''' コマンドバッファーリマインダー用コマンドテーブル
        ''' </summary>
        ''' <remarks></remarks>
        Dim mCommandBuffer() As String
    End Structure

    ''' <summary>
    ''' Result of the WMI query from GetComNames, scanned once in InitializeForm to assign ports to
    ''' units.
    ''' </summary>
    Public gPrcSrc As ManagementObjectCollection

    ''' <summary>
    ''' USB変換デバイスのデバイスマネージャー上の表示名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const ComName As String = "NOVA electronics MD Series USB to RS232C Converter Virtual COM Port"

    'UI処理関係
    ''' <summary>
    ''' コントールに保存するソフト使用時に変更不能なパネメーター,コマンド等に関する処理
    ''' (書き込んだ値を読み出しコントールに表示)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const CmdMovingPulseMinValue As Long = -2147483646
    ''' <summary>
    ''' CheckMovingPulseValue accepts values inside this range inclusively: 2147483646 passes,
    ''' 2147483647 fails.
    ''' </summary>
    Public Const CmdMovingPulseMaxValue As Long = 2147483646

    'コマンド関係
    '運転速度設定
    Public Const CmdMsgSPD As String = "SPD X "
    '原点復帰運転方向設定
    Public Const CmdMsgHOM As String = "HOM X"
    '原点復帰完了同期信号設定 HOF Value
    Public Const CmdMsgHOF As String = "HOF X"
    '原点復帰完了同期信号設定 HON Value
    Public Const CmdMsgHON As String = "HON X"

    ''' <summary>
    ''' Delegate signatures for UI routines that take one response string, or no argument for the
    ''' unit-name displays.
    ''' </summary>
    Private Delegate Sub Delegate_CtrlCMD(ByVal Data As String)
    Private Delegate Sub Delegate_DispSPG(ByVal Data As String)

    Private Delegate Sub Delegate_Dev1DispUnitName()
    Private Delegate Sub Delegate_Dev2DispUnitName()
    Private Delegate Sub Delegate_Dev3DispUnitName()
    Private Delegate Sub Delegate_Dev4DispUnitName()
    Private Delegate Sub Delegate_DispRLP(ByVal Data As String)
    Private Delegate Sub Delegate_DispRDR(ByVal Data As String)
    Private Delegate Sub Delegate_DispRDT(ByVal Data As String)
    Private Delegate Sub Delegate_DispRRP(ByVal Data As String)
    Private Delegate Sub Delegate_DispRSD(ByVal Data As String)

    ''' <summary>
    ''' Kept so that repeated menu clicks focus the existing version window instead of opening
    ''' another.
    ''' </summary>
    Private mFrmVersion As MD5130D_Version_Information


    ''' <summary>
    ''' 画面項目番号　1 運転速度設定スタートボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_Set_SPD_Screen_No1_Click(sender As Object, e As EventArgs) Handles Btn_Set_SPD_Screen_No1.Click
        ' Screen 1 always drives unit table entry 1.
        Dim UnitTblNo As Integer = 1
        Dim StSpeed As String
        Dim MD5130DCom As New MD5130D_ComPort
        Lab_UnitStatus_Screen_No1.Text = ""  'ステーテースラベル
        If Txt_RSD_Screen_No1.Text = "" Then Exit Sub
        If gUnit(UnitTblNo).gSerialPort Is Nothing Then Exit Sub
        If gUnit(UnitTblNo).gSerialPort.IsOpen = False Then Exit Sub

        Try
            ' Long.Parse throws on non-numeric text, and the generic catch only logs that;
            ' in-range text such as "1200" is sent as "SPD X 1200".
            If (Not Long.Parse(Txt_RSD_Screen_No1.Text) < 1) AndAlso (Not Long.Parse(Txt_RSD_Screen_No1.Text) > 500000) Then '数値変換可能
                StSpeed = CmdMsgSPD + Txt_RSD_Screen_No1.Text.Replace(",", "")
                MD5130DCom.SendCommand_Screen_No_1(gUnit(UnitTblNo).gSerialPort, StSpeed)
            Else
                'VB6.0での再現
                Txt_RSD_Screen_No1.Focus()
                ' Out-of-range input is selected whole, so the next keystrokes replace it.
                Txt_RSD_Screen_No1.SelectionStart = 0
                Txt_RSD_Screen_No1.SelectionLength = Txt_RSD_Screen_No1.TextLength

            End If

        Catch ex As UnauthorizedAccessException
            ' After access to the port is lost, stopping the timer halts periodic work on a port
            ' that can no longer be written.
            Timer_Screen_No_1.Enabled = False
            System.Windows.Forms.MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name, _
                                                 "MD5130D", _
                                                 System.Windows.Forms.MessageBoxButtons.OK, _
                                                 System.Windows.Forms.MessageBoxIcon.Error)
        Catch ex As Exception
            ' Other failures, including parse errors, are only logged to the console, and the UI
            ' stays as it is.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    ''' <summary>
    ''' 画面項目番号　1 ″HOME″運転　スタートボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_Start_HOM_Screen_No1_Click(sender As Object, e As EventArgs) Handles Btn_Start_HOM_Screen_No1.Click
        Dim MD5130DCom As New MD5130D_ComPort
        Dim UnitTblNo As Integer = 1
        Lab_UnitStatus_Screen_No1.Text = ""  'ステーテースラベル

        If gUnit(UnitTblNo).gSerialPort Is Nothing Then Exit Sub
        If gUnit(UnitTblNo).gSerialPort.IsOpen = False Then Exit Sub
        ' Homing is refused while the unit reports it is driving.
        If gUnit(UnitTblNo).DriveStatus = True Then Exit Sub

        Try
            ' Sends "HOM X"; the write adds no line terminator.
            MD5130DCom.SendCommand_Screen_No_1(gUnit(UnitTblNo).gSerialPort, CmdMsgHOM)

        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            System.Windows.Forms.MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name, _
                                                 "MD5130D", _
                                                 System.Windows.Forms.MessageBoxButtons.OK, _
                                                 System.Windows.Forms.MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' 画面項目番号　1 HOF 脱励設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Chk_MotorFree_Screen_No1_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_MotorFree_Screen_No1.CheckedChanged

        Dim UnitTblNo As Integer = 1
        Dim MD5130DCom As New MD5130D_ComPort
        ' Assigning Checked in code raises this event again; when the box already equals the
        ' stored state the call returns at once. For example, the revert below sets Checked to
        ' False while MotorFreeActive is False, so the re-entry exits here.
        If Chk_MotorFree_Screen_No1.Checked = gUnit(UnitTblNo).MotorFreeActive Then Exit Sub
        Lab_UnitStatus_Screen_No1.Text = ""  'ステーテースラベル

        ' Without a port the box is forced back to unchecked, and the stored state is cleared to
        ' match.
        If gUnit(UnitTblNo).gSerialPort Is Nothing Then
            gUnit(UnitTblNo).MotorFreeActive = False
            Chk_MotorFree_Screen_No1.Checked = gUnit(UnitTblNo).MotorFreeActive
            Exit Sub
        End If
        If gUnit(UnitTblNo).gSerialPort.IsOpen = False Then
            gUnit(UnitTblNo).MotorFreeActive = False
            Chk_MotorFree_Screen_No1.Checked = gUnit(UnitTblNo).MotorFreeActive
            Exit Sub
        End If
        ' While the unit is driving, the motor-free change is refused and the box is forced
        ' unchecked.
        If gUnit(UnitTblNo).DriveStatus = True Then
            gUnit(UnitTblNo).MotorFreeActive = False
            Chk_MotorFree_Screen_No1.Checked = gUnit(UnitTblNo).MotorFreeActive
            Console.WriteLine("Chk_MotorFree_Screen_No1_CheckedChanged: " & Chk_MotorFree_Screen_No1.Checked.ToString)
            Exit Sub
        End If

        Console.WriteLine("Chk_MotorFree_Screen_No1_CheckedChanged: " & Chk_MotorFree_Screen_No1.Checked.ToString)
        Try
            ' Checked sends "HOF X", unchecked sends "HON X". The flag is updated before the
            ' write, so it keeps the new value even if the write throws.
            If Chk_MotorFree_Screen_No1.Checked = True Then
                gUnit(UnitTblNo).MotorFreeActive = True
                MD5130DCom.SendCommand_Screen_No_1(gUnit(UnitTblNo).gSerialPort, CmdMsgHOF)
            Else
                gUnit(UnitTblNo).MotorFreeActive = False
                MD5130DCom.SendCommand_Screen_No_1(gUnit(UnitTblNo).gSerialPort, CmdMsgHON)
            End If

        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            System.Windows.Forms.MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name, _
                                                 "MD5130D", _
                                                 System.Windows.Forms.MessageBoxButtons.OK, _
                                                 System.Windows.Forms.MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub


    Private Sub Btn_Start_RST_Screen_No1_Click(sender As Object, e As EventArgs) Handles Btn_Start_RST_Screen_No1.Click

        Dim MD5130DCom As New MD5130D_ComPort
        Lab_UnitStatus_Screen_No1.Text = ""    'ステーテースラベル
        Dim UnitTblNo As Integer = 1
        If gUnit(UnitTblNo).gSerialPort Is Nothing Then Exit Sub
        If gUnit(UnitTblNo).gSerialPort.IsOpen = False Then Exit Sub

        Try
            ' After "RST" is written, the CNT buttons are enabled and both flags are cleared.
            ' Setting Checked to the cleared flag raises CheckedChanged, which exits because the
            ' two now match.
            MD5130DCom.SendCommand_Screen_No_1(gUnit(UnitTblNo).gSerialPort, "RST")
            Btn_Start_CNTp_Screen_No1.Enabled = True
            Btn_Start_CNTm_Screen_No1.Enabled = True
            gUnit(UnitTblNo).SpeedEditFlag = False
            gUnit(UnitTblNo).MotorFreeActive = False
            Chk_MotorFree_Screen_No1.Checked = gUnit(UnitTblNo).MotorFreeActive

        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            System.Windows.Forms.MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name, _
                                                 "MD5130D", _
                                                 System.Windows.Forms.MessageBoxButtons.OK, _
                                                 System.Windows.Forms.MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#Region "メインルーチン"
    ''' <summary>
    ''' Order matters: tables and unit entries are reset first, then ports are found and assigned,
    ''' and only opened ports get "RVR" and a running timer.
    ''' </summary>
    Private Sub InitializeForm()
        'gUnit()の初期化
        Dim MB_ComPort As New MD5130D_ComPort
        Dim i As Integer
        Dim ComNo As String = ""
        Try
            ' The response tables are filled before any port is opened.
            Command_Response_ErrorMessageTable_Creation()   'コマンド、エラーメッセージ　データ格納テーブル設定
            For i = 1 To UnitMax
                gUnit(i).Id = ""
                gUnit(i).UnitName = ""
                gUnit(i).ComNo = ""
                ' Sizes each unit's command buffer to indices 0 through LingBuffMax.
                ReDim Preserve gUnit(i).mCommandBuffer(0 To LingBuffMax)
                gUnit(i).mRdBufferDataPt = 0
                gUnit(i).mWtBufferDataPt = 0
                gUnit(i).mWtDataCt = 0
                gUnit(i).SpeedEditFlag = False
                gUnit(i).MotorFreeActive = False
            Next
            ' The command timer starts before ports are found, so it runs even when no unit is
            ' connected.
            StartCommandRpocTimer() 'メインの定期処理用　コマンドタイマー起動
            gPrcSrc = MD5130D_ComPort.GetComNames
            i = 1
            Dim Obj As ManagementObject
            ' Matching devices are assigned to units 1, 2, … in WMI enumeration order, and the
            ' loop stops after UnitMax matches.
            For Each Obj In gPrcSrc
                Dim NameValue As String = Obj("Name").ToString

                If NameValue.IndexOf(ComName) > -1 Then
                    ' The trailing character is dropped, then the text is taken from the "COM"
                    ' located after the fixed search offset; +1 turns the 0-based IndexOf into
                    ' Mid's 1-based start. For a name ending "(COM5)", the result is "COM5".
                    ComNo = MD5130D_VbStrings.Mid(MD5130D_VbStrings.Mid(NameValue, 1, NameValue.Length - 1), NameValue.IndexOf("COM", 68) + 1)
                    gUnit(i).ComNo = ComNo
                    gUnit(i).gSerialPort = New SerialPort(ComNo)
                    If i = 1 Then
                        ' Only unit 1's port gets a DataReceived handler.
                        AddHandler gUnit(i).gSerialPort.DataReceived, AddressOf StartOnDataReceivedDev1
                    End If
                    i = i + 1
                    If i > UnitMax Then
                        Exit For
                    End If
                End If
            Next
            For i = 1 To UnitMax
                If gUnit(i).ComNo <> "" Then
                    ' A port that fails to open is only logged; its unit keeps its ComNo but gets
                    ' no "RVR" and no timer.
                    If MB_ComPort.ConnectOpen(gUnit(i).gSerialPort, gUnit(i).ComNo) = False Then
                        Console.WriteLine("ConnectOpen 失敗::" & gUnit(i).ComNo)
                    Else
                        Console.WriteLine("ConnectOpen 成功::" & gUnit(i).ComNo)
                        MB_ComPort.SendCommand(gUnit(i).gSerialPort, "RVR")
                        Timer_Start(i)
                    End If

                End If
            Next
        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' //タイマー処理
    ''' </summary>
    ''' <param name="UnitTbNo"></param>
    ''' <remarks></remarks>
    Private Sub Timer_Start(ByVal UnitTbNo As Integer)

        Try
            ' Only unit 1 has a screen timer, so every other unit number returns without effect.
            If UnitTbNo = 1 Then
                Timer_Screen_No_1.Enabled = True
            Else
                Exit Sub
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' //エラーコード関連
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Command_Response_ErrorMessageTable_Creation()
        ' The condition 1 = 0 is always false, so the Else branch runs and copies entries by index
        ' into gCMDRespTbl and gEEVTbl.
        Dim i As Integer
        If 1 = 0 Then
            i = 0
            While gCMDRespTbl_Eng(i).RspNo <> "FF"
                gCMDRespTbl(i).RspNo = gCMDRespTbl_Eng(i).RspNo
                gCMDRespTbl(i).ErrMsg = gCMDRespTbl_Eng(i).ErrMsg
                i = i + 1
            End While
            i = 0
            'ユニット別管理コマンド
            While gEEVTbl_Eng(i).RspNo <> "FF"
                gEEVTbl(i).RspNo = gEEVTbl_Eng(i).RspNo
                gEEVTbl(i).ErrMsg = gEEVTbl_Eng(i).ErrMsg
                i = i + 1
            End While
        Else
            i = 0
            ' Copying stops at the "FF" sentinel entry, and the sentinel itself is not copied.
            While gCMDRespTbl_Jap(i).RspNo <> "FF"
                gCMDRespTbl(i).RspNo = gCMDRespTbl_Jap(i).RspNo
                gCMDRespTbl(i).ErrMsg = gCMDRespTbl_Jap(i).ErrMsg
                i = i + 1
            End While
            i = 0
            'ユニット別管理コマンド
            While gEEVTbl_Eng(i).RspNo <> "FF"
                gEEVTbl(i).RspNo = gEEVTbl_Jap(i).RspNo
                gEEVTbl(i).ErrMsg = gEEVTbl_Jap(i).ErrMsg
                i = i + 1
            End While
        End If

    End Sub
#End Region

    ''' <summary>
    ''' ビジネスロジック//
    ''' </summary>
    ''' <param name="data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckMovingPulseValue(ByVal data As Long) As Boolean
        ' Starts True and turns False only when the value falls outside the inclusive Min..Max
        ' range.
        CheckMovingPulseValue = True

        If data < CmdMovingPulseMinValue OrElse data > CmdMovingPulseMaxValue Then CheckMovingPulseValue = False
    End Function
    ''' <summary>
    ''' 符号、小数点、を許容した数値入力以外は不許可とする。
    ''' </summary>
    ''' <param name="e"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckKeyPressSignDecimalPoint(ByVal e As KeyPressEventArgs) As Boolean

        CheckKeyPressSignDecimalPoint = False

        ' True means the key is rejected. Digits, Backspace, '.', '-' and Enter give False, while
        ' 'a' gives True.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack And e.KeyChar <> "."c And e.KeyChar <> "-" And e.KeyChar <> vbCr Then CheckKeyPressSignDecimalPoint = True
    End Function
    ''' <summary>
    ''' 数値、BackSpace以外は不許可とする。
    ''' </summary>
    ''' <param name="e"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckKeyPressSpeedDecimal(ByVal e As KeyPressEventArgs) As Boolean

        CheckKeyPressSpeedDecimal = False
        ' Stricter than the signed version: '.' and '-' give True here, and only digits, Backspace
        ' and Enter are allowed.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack And e.KeyChar <> vbCr Then CheckKeyPressSpeedDecimal = True
    End Function
    ''' <summary>
    ''' //　フォーカスが外れた時の関数(小数点設定)
    ''' </summary>
    ''' <param name="Control"></param>
    ''' <param name="Formatting"></param>
    ''' <remarks></remarks>
    Public Sub SetTextBoxLostFocus(ByVal Control As System.Windows.Forms.TextBox, ByVal Formatting As String)
        Dim temp As Double = 0.0

        ' Text is reformatted only when it parses as a Double; otherwise it is left untouched.
        If Double.TryParse(Control.Text, temp) Then
            Control.Text = Double.Parse(Control.Text).ToString(Formatting)
        End If
    End Sub
    ''' <summary>
    ''' //　フォーカスを得た時に関数実行(符号つき文字列)
    ''' </summary>
    ''' <param name="Control"></param>
    ''' <param name="Formatting"></param>
    ''' <remarks></remarks>
    Public Sub SetTextBoxGotFocus(ByVal Control As System.Windows.Forms.TextBox, ByVal Formatting As String)
        Dim temp As Double = 0.0

        ' Group separators are removed for editing: with format "#,##0", "1,234" becomes "1234".
        If Control.Text <> "" Then
            If Double.TryParse(Control.Text, temp) Then
                Control.Text = Double.Parse(Control.Text.Replace(",", "")).ToString(Formatting).Replace(",", "")
            End If
        End If
        ' Selecting all after the reformat lets typing replace the value.
        Control.SelectionStart = 0
        Control.SelectionLength = Control.TextLength
    End Sub
    'TsmiVersion_Click
    Private Sub SampleA_TsmiVersion_Click(sender As Object, e As EventArgs) Handles SampleA_TsmiVersion.Click
        Try
            ' A new window is created only when none exists or the previous one was closed and
            ' disposed.
            If mFrmVersion Is Nothing OrElse mFrmVersion.IsDisposed Then
                mFrmVersion = New MD5130D_Version_Information
                mFrmVersion.Show()
            Else
                mFrmVersion.Focus()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            ' Unlike the other handlers, this one both logs the error and shows it in a message
            ' box.
            System.Windows.Forms.MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, _
                                                 gApplicationNameShort, _
                                                 System.Windows.Forms.MessageBoxButtons.OK, _
                                                 System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

End Class
''' <summary>
''' MB COM ポートトランス
''' </summary>
''' <remarks></remarks>
Public Class MD5130D_ComPort

    ''' <summary>
    ''' NOVA USBデバイスが有ればそのIDを発行(Console)する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetComNames() As ManagementObjectCollection
        ' Matches every Plug and Play entity whose name contains "(COM…)". InitializeForm then
        ' filters the results by ComName.
        Dim prcSrc As New ManagementObjectSearcher
        prcSrc.Query.QueryString = "SELECT * FROM Win32_PNPEntity Where (Name like '%(COM%)')"
        Return prcSrc.Get
    End Function

    ''' <summary>
    ''' //セーフオープン
    ''' </summary>
    ''' <param name="Port"></param>
    ''' <param name="ComName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConnectOpen(ByVal Port As SerialPort, ByVal ComName As String) As Boolean
        ConnectOpen = False
        Try
            ' Returns False without changes when the port is already open or the name is empty, so
            ' callers cannot tell that case from an open failure.
            If Port.IsOpen = False AndAlso ComName <> "" Then 'ComNoを与える
                Port.PortName = ComName
                Port.BaudRate = 115200
                Port.DataBits = 8
                Port.Parity = Parity.None
                Port.StopBits = StopBits.One
                Port.Encoding = System.Text.Encoding.ASCII
                ' A threshold of 1 raises DataReceived as soon as any byte arrives.
                Port.ReceivedBytesThreshold = 1
                Port.ReadBufferSize = 2048
                ' Reads and writes give up after 3000 ms, which raises TimeoutException.
                Port.ReadTimeout = 3000
                Port.WriteTimeout = 3000
                Port.Open()
                ConnectOpen = True
            End If

        Catch ex As UnauthorizedAccessException

            ' Open failures are logged and the function returns False; nothing is rethrown.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)


        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try


        Return ConnectOpen
    End Function

    ''' <summary>
    ''' コマンド送信
    ''' </summary>
    ''' <param name="Port"></param>
    ''' <param name="Command"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SendCommand(ByVal Port As SerialPort, ByVal Command As String) As Boolean
        SendCommand = False

        ' A closed port or a null or empty command returns False without writing. Write adds no
        ' terminator, so the command text must be complete.
        If Port.IsOpen = False Then Exit Function
        If String.IsNullOrEmpty(Command) Then Exit Function

        Try

            Port.Write(Command)
            SendCommand = True

        Catch ex As TimeoutException

            Console.WriteLine(ex.Message & " タイムアウト::" & System.Reflection.MethodBase.GetCurrentMethod().Name & ":" & Command)
            ' Each catch logs and then rethrows, so the calling handler decides whether to stop
            ' the timer or alert the user.
            Throw
        Catch ex As UnauthorizedAccessException
            Console.WriteLine("コマンド送信が出来なくなりました。::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        Catch ex As Exception
            Console.WriteLine(ex.Message & "コマンド送信失敗::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try


    End Function

    ''' <summary>
    ''' //Sample_A Screen_no_1
    ''' コマンド送信
    ''' </summary>
    ''' <param name="Port"></param>
    ''' <param name="Command"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SendCommand_Screen_No_1(ByVal Port As SerialPort, ByVal Command As String) As Boolean
        ' Same guards, write and rethrow behaviour as SendCommand; the screen-1 handlers use this
        ' entry point.
        SendCommand_Screen_No_1 = False

        If Port.IsOpen = False Then Exit Function
        If String.IsNullOrEmpty(Command) Then Exit Function

        Try

            Port.Write(Command)
            SendCommand_Screen_No_1 = True
        Catch ex As TimeoutException

            Console.WriteLine(ex.Message & " タイムアウト::" & System.Reflection.MethodBase.GetCurrentMethod().Name & ":" & Command)
            Throw
        Catch ex As UnauthorizedAccessException
            Console.WriteLine("コマンド送信が出来なくなりました。::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        Catch ex As Exception
            Console.WriteLine(ex.Message & "コマンド送信失敗::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try

    End Function
End Class

''' <summary>
''' 標準の VB.NET Framework ライブラリと異なる実装を使っています。
''' </summary>
''' <remarks></remarks>
Public Class MD5130D_VbStrings
    ''' <summary>
    ''' Returns the first Length characters, or the whole string when Length exceeds its length.
    ''' </summary>
    Public Shared Function Left(ByVal Target As String, ByVal Length As Integer) As String
        If Length <= Target.Length Then
            Return Target.Substring(0, Length)
        Else
            Return Target
        End If
    End Function
    ''' <summary>
    ''' Start is 1-based: Mid("COM5", 2) gives "OM5", and a Start past the end gives an empty
    ''' string.
    ''' </summary>
    Public Shared Function Mid(ByVal Target As String, ByVal Start As Integer) As String
        If Start <= Target.Length Then
            Return Target.Substring(Start - 1)
        Else
            Return String.Empty
        End If
    End Function
    Public Shared Function Mid(ByVal Target As String, ByVal Start As Integer, ByVal Length As Integer) As String
        If Start <= Target.Length Then
            ' A length that runs past the end is clamped: Mid("COM5", 3, 10) gives "M5".
            If Start + Length - 1 <= Target.Length Then
                Return Target.Substring(Start - 1, Length)
            Else
                Return Target.Substring(Start - 1)
            End If
        Else
            Return String.Empty
        End If
    End Function
    ''' <summary>
    ''' Returns the last Length characters, or the whole string when Length exceeds its length.
    ''' </summary>
    Public Shared Function Right(ByVal Target As String, ByVal Length As Integer) As String
        If Length <= Target.Length Then
            Return Target.Substring(Target.Length - Length)
        Else
            Return Target
        End If
    End Function
End Class
