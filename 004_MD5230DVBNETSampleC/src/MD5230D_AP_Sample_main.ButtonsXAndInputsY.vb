' Event handlers for a motor-driver form: X-axis buttons and a motor-free checkbox send text
' commands over the unit's serial port, while the Y-axis routines turn response and event codes
' into status text and limit indicators and filter keyboard and clipboard input in the absolute
' and incremental pulse boxes. Every handler reads shared per-unit state in gUnit at the
' Screen_No_1 index, such as busy flags, the SerialPort, MotorFreeActive and SpeedEditFlag, and
' creates a new MD5130D_ComPort to send through SendCommand_Screen_No_1. Start commands need an
' idle unit and the stop command needs a busy one, and the stop handler re-enables the start
' buttons. Port access failures stop Timer_Screen_No_1 and show a dialog, while other exceptions
' are only written to the console.
Imports System.Threading
Imports System.IO.Ports
Imports System.Management
Imports System.Reflection
Imports System.Runtime.InteropServices

Partial Public Class MD5230D_AP_Sample_main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Starts motion with CmdMsgCNTp only when the unit is idle and its port exists and is open;
    ''' each failed guard returns silently with nothing sent. The X status label and gSLMT_Flag are
    ''' cleared before the guards run, so both are reset even when no command goes out.
    ''' </summary>
    Private Sub Btn_Start_CNTp_X_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Start_CNTp_X.Click

        ' Message Parameter
        Dim Cmd_Data As String = ""
        Dim DriveCh As Integer = 0
        Dim rVal As Long = 0

        Dim gComDev As New MD5130D_ComPort

        Lab_UnitStatus_X.Text = ""

        gSLMT_Flag = False

        DriveCh = e_MD5230A_Screen_No.Screen_No_1

        ' Check Driver Busy
        If gUnit(DriveCh).DriveStatus Then
            Exit Sub
        End If

        ' Serial Port Open Check
        If gUnit(DriveCh).gSerialPort Is Nothing Then
            Exit Sub
        Else
            If gUnit(DriveCh).gSerialPort.IsOpen = False Then
                Exit Sub
            End If
        End If


        ' The button is disabled before the send and is re-enabled only by the stop handler, so it
        ' stays off even if the send throws. On UnauthorizedAccessException the screen timer is
        ' halted before the dialog is shown; any other error is only logged, and the form carries
        ' on.
        Try
            '----- AP Sample appends the following code to avoid repeate clicking and sending command immediately upon end of first sending -----
            Btn_Start_CNTm_X.Enabled = False
            '-------------------------------------------------------------------

            ' Send Command
            gComDev.SendCommand_Screen_No_1(gUnit(DriveCh).gSerialPort, CmdMsgCNTp)

        Catch ex As UnauthorizedAccessException
            ' Error Timer Stop
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Catch ex As Exception

            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name)

            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Sends CmdMsgHOM under the same idle and open-port guards as the continuous start, but it
    ''' does not disable any start button.
    ''' </summary>
    Private Sub Btn_Start_HOM_X_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Start_HOM_X.Click

        ' Message Parameter
        Dim Cmd_Data As String = ""
        Dim DriveCh As Integer = 0
        Dim rVal As Long = 0

        Dim gComDev As New MD5130D_ComPort

        Lab_UnitStatus_X.Text = ""

        gSLMT_Flag = False

        DriveCh = e_MD5230A_Screen_No.Screen_No_1

        ' Check Driver Busy
        If gUnit(DriveCh).DriveStatus Then
            Exit Sub
        End If

        ' Serial Port Open Check
        If gUnit(DriveCh).gSerialPort Is Nothing Then
            Exit Sub
        Else
            If gUnit(DriveCh).gSerialPort.IsOpen = False Then
                Exit Sub
            End If
        End If

        Try
            ' Send Command
            gComDev.SendCommand_Screen_No_1(gUnit(DriveCh).gSerialPort, CmdMsgHOM)

        Catch ex As UnauthorizedAccessException
            ' Error Timer Stop
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Catch ex As Exception

            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name)

            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Uses the reverse busy guard: CmdMsgSST is sent only while DriveStatus shows the unit busy,
    ''' so clicking it on an idle unit does nothing.
    ''' </summary>
    Private Sub Btn_Stop_SST_X_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Stop_SST_X.Click

        ' Message Parameter
        Dim Cmd_Data As String
        Dim DriveCh As Integer = 0
        Dim rVal As Long = 0

        Dim gComDev As New MD5130D_ComPort

        DriveCh = e_MD5230A_Screen_No.Screen_No_1

        ' Check Driver Busy
        If gUnit(DriveCh).DriveStatus = False Then
            Exit Sub
        End If

        ' Serial Port Open Check
        If gUnit(DriveCh).gSerialPort Is Nothing Then
            Exit Sub
        Else
            If gUnit(DriveCh).gSerialPort.IsOpen = False Then
                Exit Sub
            End If
        End If


        ' The start buttons are re-enabled and SpeedEditFlag is cleared only after a successful
        ' send; if the send throws, neither happens and the buttons keep their previous state.
        Try
            ' Send Command
            gComDev.SendCommand_Screen_No_1(gUnit(DriveCh).gSerialPort, CmdMsgSST)

            '----- AP Sample appends the following code to avoid repeate clicking and sending command immediately upon end of first sending -----
            Btn_Start_CNTp_X.Enabled = True
            Btn_Start_CNTm_X.Enabled = True
            '--------------------------------------------------------------------------------------------------------------------------------
            ' 速度再設定方法(Set Speed Method)
            gUnit(DriveCh).SpeedEditFlag = False


        Catch ex As UnauthorizedAccessException
            ' Error Timer Stop
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Catch ex As Exception

            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Sends CmdMsgSPD followed by the box text when that text parses to a value from 1 to 500000.
    ''' For example, "250000" sends CmdMsgSPD &amp; "250000", while "0" or "600000" sends nothing
    ''' and selects the whole text so it can be retyped. There is no busy check, so the speed is
    ''' sent whether or not the unit is moving.
    ''' </summary>
    Private Sub Btn_Set_SPD_X_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Set_SPD_X.Click
        ' SPD 方向 スピード  (10进数) [<CR><LF> | <LF>]

        Dim Cmd_Data As String

        ' Command Instance
        Dim gComDev As New MD5130D_ComPort
        Dim DriveCh As Integer = 0

        DriveCh = e_MD5230A_Screen_No.Screen_No_1

        ' An empty box sends nothing; any other text is checked by Long.Parse below.
        If Txt_SPD_X.Text = "" Then
            Exit Sub
        End If

        ' Serial Port Open Check
        If gUnit(DriveCh).gSerialPort Is Nothing Then
            Exit Sub
        Else
            If gUnit(DriveCh).gSerialPort.IsOpen = False Then
                Exit Sub
            End If
        End If

        ' Text that Long.Parse cannot read throws here and goes to the general catch, which only
        ' logs it.
        Try

            ' Check Speed Value
            If Long.Parse(Txt_SPD_X.Text) >= 1 _
                AndAlso Long.Parse(Txt_SPD_X.Text) <= 500000 Then

                ' 速度(Speed Rate)
                Cmd_Data = CmdMsgSPD + Txt_SPD_X.Text.Replace(",", "")
                gComDev.SendCommand_Screen_No_1(gUnit(DriveCh).gSerialPort, Cmd_Data)

            Else
                Txt_SPD_X.Focus()
                Txt_SPD_X.SelectionStart = 0
                Txt_SPD_X.SelectionLength = Txt_SPD_X.TextLength
            End If

        Catch ex As UnauthorizedAccessException
            ' Error Timer Stop
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name)
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Switches motor-free mode. Checking the box sends CmdMsgHOF and paints it gold, and
    ''' unchecking sends CmdMsgHON and restores the default color; MotorFreeActive records which
    ''' state was requested.
    ''' </summary>
    Private Sub Chk_MotorFree_X_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_MotorFree_X.CheckedChanged
        Dim gComDev As New MD5130D_ComPort
        Dim DriveCh As Integer
        Dim Cmd_Data As String

        DriveCh = e_MD5230A_Screen_No.Screen_No_1
        ' Setting Checked in code raises this event again. Because MotorFreeActive is updated
        ' first, that second call finds the two equal and exits here, so it sends no command and
        ' does not loop.
        If Chk_MotorFree_X.Checked = gUnit(DriveCh).MotorFreeActive Then
            Exit Sub
        End If

        ' With no port, or a closed port, the flag and the box are both forced back to off and
        ' nothing is sent.
        If gUnit(DriveCh).gSerialPort Is Nothing Then
            gUnit(DriveCh).MotorFreeActive = False
            Chk_MotorFree_X.Checked = gUnit(DriveCh).MotorFreeActive
            Exit Sub
        Else
            If gUnit(DriveCh).gSerialPort.IsOpen = False Then
                gUnit(DriveCh).MotorFreeActive = False
                Chk_MotorFree_X.Checked = gUnit(DriveCh).MotorFreeActive
                Exit Sub
            End If
        End If

        ' Motor-free is refused while the unit is busy, and the box snaps back to unchecked. The
        ' same path runs when the box is unchecked during motion, so in that case CmdMsgHON is not
        ' sent.
        If gUnit(DriveCh).DriveStatus Then
            gUnit(DriveCh).MotorFreeActive = False
            Chk_MotorFree_X.Checked = gUnit(DriveCh).MotorFreeActive
            Console.WriteLine("Chk_MotorFree_Screen_No1_CheckedChanged: " + Chk_MotorFree_X.Checked.ToString)
            Exit Sub
        End If

        Console.WriteLine("Chk_MotorFree_Screen_No1_CheckedChanged: " + Chk_MotorFree_X.Checked.ToString)

        ' On UnauthorizedAccessException the screen timer is halted and a dialog is shown, and
        ' other errors are logged; neither path resets the checkbox.
        Try
            If Chk_MotorFree_X.Checked = True Then
                gUnit(DriveCh).MotorFreeActive = True
                gComDev.SendCommand_Screen_No_1(gUnit(DriveCh).gSerialPort, CmdMsgHOF)
                Chk_MotorFree_X.BackColor = Color.Gold
            Else
                gUnit(DriveCh).MotorFreeActive = False
                gComDev.SendCommand_Screen_No_1(gUnit(DriveCh).gSerialPort, CmdMsgHON)
                Chk_MotorFree_X.BackColor = SystemColors.Control
            End If
        Catch ex As UnauthorizedAccessException
            ' Error Timer Stop
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub


    ''' <summary>
    ''' Finds the response code in gCMDRespTbl by a linear scan and shows the matching ErrMsg in the
    ''' Y status label. The table must end with an entry whose RspNo is "FF", where the scan stops;
    ''' a code with no match leaves the label unchanged.
    ''' </summary>
    Private Sub CMD_DriveStatusY_ErrorMSG(ByVal RepData As String)
        Dim i As Integer

        i = 0
        While gCMDRespTbl(i).RspNo <> "FF"
            If gCMDRespTbl(i).RspNo = RepData Then
                Lab_UnitStatus_Y.Text = gCMDRespTbl(i).ErrMsg
                Exit While
            End If
            i = i + 1
        End While
    End Sub

    ''' <summary>
    ''' Runs the same "FF"-terminated scan over gEEVTbl for event codes. On a match it shows the
    ''' message and re-enables the Y start buttons for the listed codes. It then resets both Y limit
    ''' indicators to gray and gSLMT_FlagY to False, and lights one side red for a soft-limit code.
    ''' </summary>
    Private Sub CMD_DriveStatusY_EventMSG(ByVal EEV_Code As String)
        Dim i As Integer

        i = 0
        While gEEVTbl(i).RspNo <> "FF"

            If gEEVTbl(i).RspNo = EEV_Code Then
                Lab_UnitStatus_Y.Text = gEEVTbl(i).ErrMsg
                Select Case EEV_Code
                    Case "10", "20", "21", "22", "23", "25", "35" 'END/STOP/START/SLMT/FUP/FDN/RUP/RDN
                        Btn_Start_CNTp_Y.Enabled = True
                        Btn_Start_CNTm_Y.Enabled = True

                End Select

                'FLAG-FUP/FDN/RUP/RDN ORIGIN
                gSLMT_FlagY = False
                Lbl_HLMTP_DriveYGray.Visible = True
                Lbl_HLMTP_DriveYRed.Visible = False
                Lbl_HLMTM_DriveYGray.Visible = True
                Lbl_HLMTM_DriveYRed.Visible = False

                'SLMT-FDN/RDN ORIGIN
                Select Case EEV_Code
                    Case "20", "22"
                        Lbl_HLMTP_DriveYGray.Visible = False
                        Lbl_HLMTP_DriveYRed.Visible = True
                        gSLMT_FlagY = True
                    Case "21", "23"
                        Lbl_HLMTM_DriveYGray.Visible = False
                        Lbl_HLMTM_DriveYRed.Visible = True
                        gSLMT_FlagY = True

                End Select
                Exit While
            End If
            i = i + 1
        End While
    End Sub

    ''' <summary>
    ''' Handles keys in the Y absolute box. Ctrl+V pastes a filtered integer, Ctrl+C copies the
    ''' text, Enter runs the pulse check, and a period or a second minus sign is blocked.
    ''' </summary>
    Private Sub Txt_ABS_Y_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt_ABS_Y.KeyDown

        Dim ret As Boolean
        Dim DriveCh As Integer = 0
        Dim com_no As Integer = 0
        Dim Rcvdata As Long = 0
        Dim Drive_Status As Long = 0
        Dim gComDev As New MD5130D_ComPort
        Dim Clp_Str As String = ""
        Dim i As Integer
        Dim Clp_Data As String = ""
        Dim Clp_Num_tmp As Long = 0
        Dim Clp_Num As Double = 0
        Dim Clp_Length As Integer = 0

        Dim gClpBrd As IDataObject

        Try
            If e.Control Then
                If e.KeyCode = Keys.V Then
                    ' The key is suppressed so the default paste never runs; the box receives only
                    ' the filtered string built below.
                    e.SuppressKeyPress = True
                    ' Current application contains data in clipboard?
                    If Clipboard.ContainsText Then
                        ' Retrieve data in text format from clipboard
                        Clp_Data = Clipboard.GetText()

                        If Len(Clp_Data) = 0 Then
                            Exit Sub
                        End If

                        ' Builds an integer string from the clipboard text. Digits are kept,
                        ' spaces are skipped and a minus sign is kept only as the first character;
                        ' a period, a later minus, a letter or ASCII punctuation throws away
                        ' everything and gives "0". For example, " 12 34" becomes "1234", "-500"
                        ' stays "-500", and both "1.5" and "12-3" become "0". A character that
                        ' matches no case is simply left out.
                        Clp_Str = ""
                        Clp_Num_tmp = 0
                        For i = 1 To Clp_Data.Length
                            '---------------------------------------------------------------
                            Select Case Mid(Clp_Data, i, 1)
                                Case "0" To "9"
                                    Clp_Str = Clp_Str & Mid(Clp_Data, i, 1)
                                Case "-"
                                    If i = 1 Then
                                        Clp_Str = Clp_Str & Mid(Clp_Data, i, 1)
                                    Else
                                        Clp_Str = "0"
                                        Exit For
                                    End If

                                Case "."
                                    Clp_Str = "0"
                                    Exit For

                                Case " ", ""
                                    Continue For
                                Case "A" To "Z"
                                    Clp_Str = "0"
                                    Exit For
                                Case "a" To "z"
                                    Clp_Str = "0"
                                    Exit For
                                Case "!" To "/"
                                    Clp_Str = "0"
                                    Exit For
                                Case ":" To "@"
                                    Clp_Str = "0"
                                    Exit For
                                Case "[" To "`"
                                    Clp_Str = "0"
                                    Exit For
                                Case "{" To "}"
                                    Clp_Str = "0"
                                    Exit For

                            End Select
                            '------------------------------------------------------
                        Next i

                        If MD5130D_VbStrings.Right(Clp_Str, 1) = "." Then
                            Clp_Str = Clp_Str + "0"
                        End If

                        Txt_ABS_Y.Text = Clp_Str
                        Exit Sub
                    Else
                        Exit Sub
                    End If

                ElseIf e.KeyCode = Keys.C Then
                    ' Box contains text to copy?
                    If Txt_ABS_Y.Text <> "" Then
                        ' Place the box text on the clipboard
                        Clipboard.SetText(Txt_ABS_Y.Text)
                        Exit Sub
                    Else
                        Exit Sub
                    End If
                End If
                ' Any other Ctrl combination ends here, so Ctrl+Enter and Ctrl with the period or
                ' minus key skip the checks below.
                Exit Sub
            End If

            ' Text that Long.Parse rejects, such as an empty box or a value containing separators,
            ' throws and is only logged. When CheckMovingPulseValue accepts the value, focus is
            ' moved to the Y status label.
            If e.KeyCode = Keys.Return Then
                ' CheckMovingPulseValue
                ret = CheckMovingPulseValue(Long.Parse(Txt_ABS_Y.Text))
                If ret = False Then
                    Exit Sub
                Else
                    Lab_UnitStatus_Y.Focus()
                End If

            ElseIf e.KeyCode = Keys.Decimal OrElse e.KeyCode = Keys.OemPeriod Then

                e.SuppressKeyPress = True

            ElseIf e.KeyCode = Keys.Subtract OrElse e.KeyCode = Keys.OemMinus Then

                ' A minus key is allowed only while the text has no minus yet; where it goes in
                ' the text is not checked here.
                If Txt_ABS_Y.Text.IndexOf("-") = -1 Then
                Else
                    e.SuppressKeyPress = True
                End If

            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' While DriveStatusY is set every typed character is rejected. Otherwise
    ''' CheckKeyPressSignDecimalPoint decides, and a True result rejects the character.
    ''' </summary>
    Private Sub Txt_ABS_Y_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_ABS_Y.KeyPress

        Dim DriveCh As Integer
        DriveCh = e_MD5230A_Screen_No.Screen_No_1
        If gUnit(DriveCh).DriveStatusY = True Then
            e.Handled = True
        Else
            Try
                ' Check KeyPress Value = 0-9, ., -, non system number , non system chracter , Chr(8)
                If CheckKeyPressSignDecimalPoint(e) Then
                    e.Handled = True
                End If

            Catch ex As Exception
                Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name)
                MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Formats the box for display only when the text, with commas removed, parses as a Long and
    ''' passes CheckMovingPulseValue. Empty, unreadable or rejected text is left exactly as typed.
    ''' For example, "1,000" is read as 1000 before the check.
    ''' </summary>
    Private Sub Txt_ABS_Y_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_ABS_Y.Validated

        Dim ret As Boolean
        ' CheckMovingPulseValue
        If Txt_ABS_Y.Text = "" Then
            Exit Sub
        Else
            Dim pulse As Long
            If Not Long.TryParse(Txt_ABS_Y.Text.Replace(",", ""), pulse) Then
                Exit Sub
            End If
            ret = CheckMovingPulseValue(pulse)
            If ret = False Then
                Exit Sub
            End If
        End If

        ' Set the culture property of the CultureInfo that matches the desired formatting on the Text property.
        SetTextBoxLostFocus(Txt_ABS_Y, FormattingConst)

    End Sub
    ''' <summary>
    ''' Works with the Validated handler: on entry, SetTextBoxGotFocus applies the got-focus side of
    ''' the formatting, using the same FormattingConst.
    ''' </summary>
    Private Sub Txt_ABS_Y_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_ABS_Y.Enter
        ' Set the culture property of the CultureInfo that matches the desired formatting on the Text property.
        SetTextBoxGotFocus(Txt_ABS_Y, FormattingConst)
    End Sub
    ''' <summary>
    ''' Gives the Y incremental box the same key handling as the absolute box: filtered Ctrl+V
    ''' paste, Ctrl+C copy, the Enter check, and blocking of a period or a second minus sign.
    ''' </summary>
    Private Sub Txt_INC_Y_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt_INC_Y.KeyDown

        Dim ret As Boolean
        Dim DriveCh As Integer = 0
        Dim com_no As Integer = 0
        Dim Rcvdata As Long = 0
        Dim Drive_Status As Long = 0
        Dim Clp_Str As String = ""
        Dim i As Integer
        Dim Clp_Data As String = ""
        Dim Clp_Num_tmp As Long = 0
        Dim Clp_Num As Double = 0
        Dim Clp_Length As Integer = 0

        Dim gClpBrd As IDataObject

        Try
            If e.Control Then
                If e.KeyCode = Keys.V Then
                    e.SuppressKeyPress = True
                    ' Current application contains data in clipboard?
                    If Clipboard.ContainsText Then
                        ' Retrieve data in text format from clipboard
                        Clp_Data = Clipboard.GetText()

                        If Len(Clp_Data) = 0 Then
                            Exit Sub
                        End If

                        ' Uses the same filter as the absolute box; for example, "-25" is kept and
                        ' "2a5" becomes "0".
                        Clp_Str = ""
                        Clp_Num_tmp = 0
                        For i = 1 To Clp_Data.Length
                            '---------------------------------------------------------------
                            Select Case Mid(Clp_Data, i, 1)
                                Case "0" To "9"
                                    Clp_Str = Clp_Str & Mid(Clp_Data, i, 1)
                                Case "-"
                                    If i = 1 Then
                                        Clp_Str = Clp_Str & Mid(Clp_Data, i, 1)
                                    Else
                                        Clp_Str = "0"
                                        Exit For
                                    End If

                                Case "."
                                    Clp_Str = "0"
                                    Exit For

                                Case " ", ""
                                    Continue For
                                Case "A" To "Z"
                                    Clp_Str = "0"
                                    Exit For
                                Case "a" To "z"
                                    Clp_Str = "0"
                                    Exit For
                                Case "!" To "/"
                                    Clp_Str = "0"
                                    Exit For
                                Case ":" To "@"
                                    Clp_Str = "0"
                                    Exit For
                                Case "[" To "`"
                                    Clp_Str = "0"
                                    Exit For
                                Case "{" To "}"
                                    Clp_Str = "0"
                                    Exit For

                            End Select
                            '------------------------------------------------------
                        Next i

                        If MD5130D_VbStrings.Right(Clp_Str, 1) = "." Then
                            Clp_Str = Clp_Str + "0"
                        End If

                        Txt_INC_Y.Text = Clp_Str
                        Exit Sub
                    Else
                        Exit Sub
                    End If

                ElseIf e.KeyCode = Keys.C Then
                    ' Box contains text to copy?
                    If Txt_INC_Y.Text <> "" Then
                        ' Place the box text on the clipboard
                        Clipboard.SetText(Txt_INC_Y.Text)
                        Exit Sub
                    Else
                        Exit Sub
                    End If
                End If
                Exit Sub
            End If

            If e.KeyCode = Keys.Return Then
                ' CheckMovingPulseValue
                ret = CheckMovingPulseValue(Long.Parse(Txt_INC_Y.Text))
                If ret = False Then
                    Exit Sub
                Else
                    Lab_UnitStatus_Y.Focus()
                End If


            ElseIf e.KeyCode = Keys.Decimal OrElse e.KeyCode = Keys.OemPeriod Then

                e.SuppressKeyPress = True

            ElseIf e.KeyCode = Keys.Subtract OrElse e.KeyCode = Keys.OemMinus Then
                If Txt_INC_Y.Text.IndexOf("-") = -1 Then
                Else
                    e.SuppressKeyPress = True
                End If
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Typed characters are blocked while DriveStatusY is set; otherwise
    ''' CheckKeyPressSignDecimalPoint filters them, as in the absolute box.
    ''' </summary>
    Private Sub Txt_INC_Y_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_INC_Y.KeyPress

        Dim DriveCh As Integer
        DriveCh = e_MD5230A_Screen_No.Screen_No_1
        If gUnit(DriveCh).DriveStatusY = True Then
            e.Handled = True
        Else
            Try
                ' Check KeyPress Value = 0-9, ., -, non system number , non system chracter , Chr(8)
                If CheckKeyPressSignDecimalPoint(e) Then
                    e.Handled = True
                End If

            Catch ex As Exception
                Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name)
                MessageBox.Show(ex.Message + vbCrLf + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod.Name, "MD5230D", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Commas are stripped before TryParse, so a value already formatted with separators still
    ''' passes; text that fails is left unformatted.
    ''' </summary>
    Private Sub Txt_INC_Y_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_INC_Y.Validated

        Dim ret As Boolean
        ' CheckMovingPulseValue
        If Txt_INC_Y.Text = "" Then
            Exit Sub
        Else
            Dim pulse As Long
            If Not Long.TryParse(Txt_INC_Y.Text.Replace(",", ""), pulse) Then
                Exit Sub
            End If
            ret = CheckMovingPulseValue(pulse)
            If ret = False Then
                Exit Sub
            End If
        End If

        ' Set the culture property of the CultureInfo that matches the desired formatting on the Text property.
        SetTextBoxLostFocus(Txt_INC_Y, FormattingConst)

    End Sub
    ''' <summary>
    ''' Applies the same got-focus formatting as the absolute box.
    ''' </summary>
    Private Sub Txt_INC_Y_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_INC_Y.Enter
        ' Set the culture property of the CultureInfo that matches the desired formatting on the Text property.
        SetTextBoxGotFocus(Txt_INC_Y, FormattingConst)
    End Sub

End Class
