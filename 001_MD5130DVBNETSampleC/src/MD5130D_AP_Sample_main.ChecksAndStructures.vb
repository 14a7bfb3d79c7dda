' Handles the screen-1 reset button and provides helpers for the form: filling the
' response-message tables, checking the range of a moving-pulse count, filtering key presses, and
' reformatting numeric text boxes when they gain or lose focus. The reset handler reads the unit
' record gUnit(1) and sends "RST" through MD5130D_ComPort. Only after the write returns does it
' reset that unit's speed-edit and motor-free state and the matching controls.
Imports System
Imports System.Threading
Imports System.IO.Ports
Imports System.Timers

Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

    ' パルスモーメンタリ コマンドの範囲

    ' 下位コントローラーからのレスポンス


    Private Delegate Sub Delegate_CtrlCMD(ByVal Data As String)

    Private Delegate Sub Delegate_DispSPG(ByVal Data As String)
    Private Delegate Sub Delegate_DispRDR(ByVal Data As String)
    Private Delegate Sub Delegate_DispRDT(ByVal Data As String)
    Private Delegate Sub Delegate_DispRRP(ByVal Data As String)
    Private Delegate Sub Delegate_DispRLP(ByVal Data As String)
    Private Delegate Sub Delegate_DispRSD(ByVal Data As String)
    Private Delegate Sub Delegate_Dev1DispUnitName()

    Private Sub Btn_Start_RST_Screen_No1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Start_RST_Screen_No1.Click
        Dim MD5130D_ComPort As New MD5130D_ComPort
        Lab_UnitStatus_Screen_No1.Text = ""
        ' gSLMT_Flag is cleared before the port checks, so it is reset even when no command is
        ' sent.
        gSLMT_Flag = False
        Dim No As Int32 = 1

        ' Nothing is tested before IsOpen, so a unit without a port returns quietly instead of
        ' throwing.
        If gUnit(No).gSerialPort Is Nothing Then Return
        If Not gUnit(No).gSerialPort.IsOpen Then Return

        Try
            ' The send rethrows write failures, so the updates below run only when the write
            ' raised no exception; its Boolean result is not checked.
            MD5130D_ComPort.SendCommand_Screen_No_1(gUnit(No).gSerialPort, "RST")
            'Screen No.1
            Btn_Start_CNTp_Screen_No1.Enabled = True
            Btn_Start_CNTm_Screen_No1.Enabled = True
            gUnit(No).SpeedEditFlag = False
            gUnit(No).MotorFreeActive = False
            Chk_MotorFree_Screen_No1.Checked = gUnit(No).MotorFreeActive
            Chk_MotorFree_Screen_No1.Text = "Free OFF"

        Catch ex As System.UnauthorizedAccessException
            ' Loss of access to the port stops Timer_Screen_No_1 and shows the error; any other
            ' exception is only written to the console.
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub 'End of Button RST

    ''' <summary>
    ''' Copies rows up to the "FF" sentinel row, which is not copied itself; a source table without
    ''' "FF" drives the index past its end and throws.
    ''' </summary>
    Public Sub Command_Response_ErrorMessageTable_Creation()
        Dim RspCodeIndex As Integer = 0
        ' Response Error Message table creation
        ' Japanese and English
        ' ------------------------------------
        While gCMDRespTbl_Jap(RspCodeIndex).RspNo <> "FF"
            gCMDRespTbl(RspCodeIndex).RspNo = gCMDRespTbl_Jap(RspCodeIndex).RspNo
            gCMDRespTbl(RspCodeIndex).ErrMsg = gCMDRespTbl_Jap(RspCodeIndex).ErrMsg
            RspCodeIndex += 1
        End While

        ' EEV
        ' ---------------------------
        RspCodeIndex = 0
        ' The stop test reads gEEVTbl_Eng while the values come from gEEVTbl_Jap, so the number of
        ' copied rows equals the position of "FF" in the English table.
        While gEEVTbl_Eng(RspCodeIndex).RspNo <> "FF"
            gEEVTbl(RspCodeIndex).RspNo = gEEVTbl_Jap(RspCodeIndex).RspNo
            gEEVTbl(RspCodeIndex).ErrMsg = gEEVTbl_Jap(RspCodeIndex).ErrMsg
            RspCodeIndex += 1
        End While
    End Sub

    ''' <summary>
    ''' Both bounds are inclusive: a value equal to CmdMovingPulseMaxValue passes, and one more
    ''' returns False.
    ''' </summary>
    Public Function CheckMovingPulseValue(ByVal data As Int64) As Boolean
        CheckMovingPulseValue = True

        If (data < CmdMovingPulseMinValue) OrElse (data > CmdMovingPulseMaxValue) Then
            CheckMovingPulseValue = False
        End If
    End Function

   Public Structure CMD_RespStructure
      Public RspNo As String
      Public ErrMsg As String

      Public Sub New(ByVal RspCode As String, ByVal Emsg As String)
        Me.RspNo = RspCode
        Me.ErrMsg = Emsg
      End Sub
  End Structure


   ''' <summary>
   ''' True marks a character to reject, meaning anything other than a digit, backspace, '.', '-' or
   ''' Enter; each character is checked alone, so a repeated or misplaced '.' or '-' still passes.
   ''' </summary>
   Public Function CheckKeyPressSignDecimalPoint(ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean
      CheckKeyPressSignDecimalPoint = False
    If ((e.KeyChar < "0"c Or e.KeyChar > "9"c) And (e.KeyChar <> vbBack) And (e.KeyChar <> "."c) And (e.KeyChar <> "-") And (e.KeyChar <> vbCr)) Then
      CheckKeyPressSignDecimalPoint = True
    End If
  End Function

  ''' <summary>
  ''' Accepts only digits, backspace and Enter, so a sign or decimal point returns True.
  ''' </summary>
  Public Function CheckKeyPressSpeedDecimal(ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean
      CheckKeyPressSpeedDecimal = False
    If ((e.KeyChar < "0"c Or e.KeyChar > "9"c) And (e.KeyChar <> vbBack) And (e.KeyChar <> vbCr)) Then
      CheckKeyPressSpeedDecimal = True
    End If
  End Function


  Public Sub SetTextBoxLostFocus(ByVal Control As TextBox, ByVal Formatting As String)
      Dim NumericValue As Double = 0

      ' Text that does not parse, including empty text, is left as it is; "3.5" with "0.00"
      ' becomes "3.50". Parsing follows the current culture.
      If Double.TryParse(Control.Text, NumericValue) Then
        Control.Text = Double.Parse(Control.Text).ToString(Formatting)
      End If
  End Sub

  ''' <summary>
  ''' Selects all text after reformatting so typing replaces it. Commas are removed before parsing
  ''' and after formatting, so "1,234" with "0.00" becomes "1234.00".
  ''' </summary>
  Public Sub SetTextBoxGotFocus(ByVal Control As TextBox, ByVal Formatting As String)
      Dim NumericValue As Double = 0

      If Control.Text <> "" Then
        If Double.TryParse(Control.Text, NumericValue) Then
          Control.Text = Double.Parse(Control.Text.Replace(",", "")).ToString(Formatting).Replace(",", "")
        End If
      End If
      Control.SelectionStart = 0
      Control.SelectionLength = Control.TextLength
  End Sub


  Public Enum InSignalPos
      Zp = 15 '純計数(＋)
      Home = 14 '原点
      Ecz = 13 '純計数(Z相)
      Eca = 12 '純計数(A相)
      Ecb = 11 '純計数(B相)
      In0 = 10 '汎用入力0
      In1 = 9 '汎用入力1
      Lmtp = 8 '＋端
      Lmtm = 7 '－端
      Emg = 6 '非常停止
  End Enum


  ''' <summary>
  ''' As a structure, a copy held in a local variable does not change the stored unit, so the form
  ''' writes fields through gUnit(No) directly.
  ''' </summary>
  Public Structure UnitStructure
      Public Id As String
      Public ComNo As String
      Public Version As String
      Public Axis As String
      Public UnitName As String
      Public SettingSpeede As String
      Public SpeedEditFlag As Boolean
      Public DriveStatus As Boolean
      Public MotorFreeActive As Boolean
      Public gSerialPort As SerialPort
  End Structure

End Class
