' Drives one motor unit (axis 1) from a form. Each button or check-box handler checks the shared
' gUnit(1) state and its serial port, sends one command string through
' MD5130D_ComPort.SendCommand_Screen_No_1, and then adjusts buttons and flags to match. The start
' commands (CNTm, CNTp, HOM) are ignored while DriveStatus is True, and the stop command (SST) is
' ignored while it is False, so DriveStatus, which is updated elsewhere, governs the order of
' calls. Every handler treats UnauthorizedAccessException by stopping Timer_Screen_No_1 and
' showing a message box; other exceptions are only logged to the console. Helper functions build
' the response message tables and check or reformat numeric input typed into text boxes.
Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

    'Command MsgのA-Z,0-9,+,-,

    Structure CMD_RespStructure
        ''' <summary>
        ''' Pairs a response code with its message text; the table copy below treats an RspNo of
        ''' "FF" as the end marker.
        ''' </summary>
        Dim RspNo As String
        Dim ErrMsg As String

        Public Sub New(ByVal RspCode As String, ByVal Emsg As String)
            RspNo = RspCode
            ErrMsg = Emsg
        End Sub

    End Structure

    ''' <summary>
    ''' Per-unit state that the handlers read and write, held in gUnit and indexed by axis number;
    ''' the handlers here use only index 1.
    ''' </summary>
    Structure UnitStructure
        Public Id As String

        Public ComNo As String
        Public Version As String
        Public Axis As String
        Public UnitName As String

        Public SettingSpeede As String      '送りコマンド用の速度設定
        Public SpeedEditFlag As Boolean
        Public DriveStatus As Boolean           'Moving Flag,  True:Drive ? False:Stop

        Public MotorFreeActive As Boolean       'Motor Free Active ?
        ''' <summary>
        ''' The port this unit's commands go through; handlers return without sending when it is
        ''' Nothing or closed.
        ''' </summary>
        Public gSerialPort As System.IO.Ports.SerialPort
    End Structure

    '========================================================
    'In Signal position definition.
    Public Enum InSignalPos As Integer
        ''' <summary>
        ''' Input signal positions, numbered 6 through 15 in the order listed; the trailing comments
        ''' give each signal's name.
        ''' </summary>
        Emg = 6         'ALM
        Lmtm = 7        'LMT-
        Lmtp = 8        'LMT+
        In1 = 9         'IN1
        In0 = 10        'IN0
        Ecb = 11        'PB
        Eca = 12        'PA
        Ecz = 13        'PZ
        Home = 14       'ORG
        Zp = 15         'INP
    End Enum

    Private Delegate Sub Delegate_Dev1DispUnitName()
    Private Delegate Sub Delegate_DispSPG(ByVal Data As String)
    Private Delegate Sub Delegate_DispRDR(ByVal Data As String)
    Private Delegate Sub Delegate_DispRSD(ByVal Data As String)
    Private Delegate Sub Delegate_CtrlCMD(ByVal Data As String)
    Private Delegate Sub Delegate_DispRRP(ByVal Data As String)
    Private Delegate Sub Delegate_DispRLP(ByVal Data As String)
    Private Delegate Sub Delegate_DispRDT(ByVal Data As String)


    ''' <summary>
    ''' Starts the CNTm move: clears the status label and gSLMT_Flag, then sends CmdMsgCNTm.
    ''' Disabling the opposite CNTp button stops a second direction from being started until SST or
    ''' RST enables it again.
    ''' </summary>
    Private Sub Btn_Start_CNTm_Screen_No1_Click(sender As Object, e As System.EventArgs) Handles Btn_Start_CNTm_Screen_No1.Click
        Dim MD5130DCom As New MD5130D_ComPort
        Dim AxisNo As Integer = 1

        Lab_UnitStatus_Screen_No1.Text = ""

        gSLMT_Flag = False

        ' A start request while the unit is moving is dropped without touching the port.
        If gUnit(AxisNo).DriveStatus = True Then
            Exit Sub
        End If

        ' These checks sit before the Try, so a missing or closed port exits quietly instead of
        ' reaching the catch blocks.
        If gUnit(AxisNo).gSerialPort Is Nothing Then : Exit Sub : End If
        If gUnit(AxisNo).gSerialPort.IsOpen = False Then : Exit Sub : End If

        Try
            Btn_Start_CNTp_Screen_No1.Enabled = False
            ' SendCommand_Screen_No_1 logs and rethrows write failures, which then land in the
            ' catches below.
            MD5130DCom.SendCommand_Screen_No_1(gUnit(AxisNo).gSerialPort, CmdMsgCNTm)

        Catch ex As UnauthorizedAccessException
            ' Timer_Screen_No_1 is stopped before the message box is shown, so it does not keep
            ' firing while the error is on screen.
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod().Name)

        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the CNTm handler with the roles swapped: sends CmdMsgCNTp and disables the CNTm
    ''' button.
    ''' </summary>
    Private Sub Btn_Start_CNTp_Screen_No1_Click(sender As Object, e As System.EventArgs) Handles Btn_Start_CNTp_Screen_No1.Click
        Dim MD5130DCom As New MD5130D_ComPort
        Dim AxisNo As Integer = 1

        Lab_UnitStatus_Screen_No1.Text = ""

        gSLMT_Flag = False

        If gUnit(AxisNo).DriveStatus = True Then
            Exit Sub
        End If

        If gUnit(AxisNo).gSerialPort Is Nothing Then : Exit Sub : End If
        If gUnit(AxisNo).gSerialPort.IsOpen = False Then : Exit Sub : End If

        Try
            Btn_Start_CNTm_Screen_No1.Enabled = False
            MD5130DCom.SendCommand_Screen_No_1(gUnit(AxisNo).gSerialPort, CmdMsgCNTp)

        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod().Name)

        End Try

    End Sub

    ''' <summary>
    ''' Stops the unit, but only while DriveStatus is True. After CmdMsgSST is written, both
    ''' direction buttons are enabled again and SpeedEditFlag is cleared; if the write throws, these
    ''' steps are skipped and the buttons stay as they were.
    ''' </summary>
    Private Sub Btn_Stop_SST_Screen_No1_Click(sender As Object, e As System.EventArgs) Handles Btn_Stop_SST_Screen_No1.Click
        Dim MD5130DCom As New MD5130D_ComPort
        Dim AxisNo As Integer = 1

        If gUnit(AxisNo).DriveStatus = False Then
            Exit Sub
        End If

        If gUnit(AxisNo).gSerialPort Is Nothing Then : Exit Sub : End If
        If gUnit(AxisNo).gSerialPort.IsOpen = False Then : Exit Sub : End If

        Try
            MD5130DCom.SendCommand_Screen_No_1(gUnit(AxisNo).gSerialPort, CmdMsgSST)
            Btn_Start_CNTp_Screen_No1.Enabled = True
            Btn_Start_CNTm_Screen_No1.Enabled = True
            gUnit(AxisNo).SpeedEditFlag = False

        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod().Name)

        End Try

    End Sub

    ''' <summary>
    ''' Sends CmdMsgSPD followed by the typed speed. For example, "2000" passes the 1 to 500000
    ''' check, and CmdMsgSPD + "2000" is written to the port.
    ''' </summary>
    Private Sub Btn_Set_SPD_Screen_No1_Click(sender As Object, e As System.EventArgs) Handles Btn_Set_SPD_Screen_No1.Click
        Dim CmdMsg As String
        Dim MD5130DCom As New MD5130D_ComPort
        Dim AxisNo As Integer = 1

        If Txt_RSD_Screen_No1.Text = "" Then
            Exit Sub
        End If

        If gUnit(AxisNo).gSerialPort Is Nothing Then : Exit Sub : End If
        If gUnit(AxisNo).gSerialPort.IsOpen = False Then : Exit Sub : End If

        Try
            ' Both bounds are inclusive, so 0 or 500001 takes the Else branch, which selects the
            ' whole text for re-entry. Text that Long.Parse cannot read throws FormatException,
            ' which only the general catch logs.
            If (Long.Parse(Txt_RSD_Screen_No1.Text) >= 1 AndAlso Long.Parse(Txt_RSD_Screen_No1.Text) <= 500000) = True Then
                CmdMsg = CmdMsgSPD + Txt_RSD_Screen_No1.Text.Replace(",", "")

                MD5130DCom.SendCommand_Screen_No_1(gUnit(AxisNo).gSerialPort, CmdMsg)

            Else
                Txt_RSD_Screen_No1.Focus()
                Txt_RSD_Screen_No1.SelectionStart = 0
                Txt_RSD_Screen_No1.SelectionLength = Txt_RSD_Screen_No1.TextLength

            End If

        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod().Name)

        End Try

    End Sub

    ''' <summary>
    ''' Starts homing with the same guards as the direction starts, sends CmdMsgHOM, and leaves the
    ''' button states alone.
    ''' </summary>
    Private Sub Btn_Start_HOM_Screen_No1_Click(sender As Object, e As System.EventArgs) Handles Btn_Start_HOM_Screen_No1.Click
        Dim MD5130DCom As New MD5130D_ComPort
        Dim AxisNo As Integer = 1

        Lab_UnitStatus_Screen_No1.Text = ""

        gSLMT_Flag = False

        If gUnit(AxisNo).DriveStatus = True Then
            Exit Sub
        End If

        If gUnit(AxisNo).gSerialPort Is Nothing Then : Exit Sub : End If
        If gUnit(AxisNo).gSerialPort.IsOpen = False Then : Exit Sub : End If

        Try
            MD5130DCom.SendCommand_Screen_No_1(gUnit(AxisNo).gSerialPort, CmdMsgHOM)

        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod().Name)

        End Try

    End Sub

    ''' <summary>
    ''' Keeps the check box and gUnit(1).MotorFreeActive in step. Checking the box sends CmdMsgHOF
    ''' and turns it gold; unchecking sends CmdMsgHON and restores the default colour.
    ''' </summary>
    Private Sub Chk_MotorFree_Screen_No1_CheckedChanged(sender As Object, e As System.EventArgs) Handles Chk_MotorFree_Screen_No1.CheckedChanged
        Dim MD5130DCom As New MD5130D_ComPort
        Dim AxisNo As Integer = 1

        ' Setting Checked from code below raises this event again; because Checked now matches
        ' MotorFreeActive, that second call returns at once instead of recursing.
        If (Chk_MotorFree_Screen_No1.Checked = gUnit(AxisNo).MotorFreeActive) Then
            Exit Sub
        End If

        ' Without a usable port, the box is forced back to unchecked rather than left showing a
        ' state the unit never received.
        If gUnit(AxisNo).gSerialPort Is Nothing Then
            gUnit(AxisNo).MotorFreeActive = False
            Chk_MotorFree_Screen_No1.Checked = gUnit(AxisNo).MotorFreeActive
            Exit Sub
        End If

        If gUnit(AxisNo).gSerialPort.IsOpen = False Then
            gUnit(AxisNo).MotorFreeActive = False
            Chk_MotorFree_Screen_No1.Checked = gUnit(AxisNo).MotorFreeActive
            Exit Sub
        End If

        ' Motor free is refused while the unit is moving; the box is reset to unchecked and the
        ' forced state is logged.
        If gUnit(AxisNo).DriveStatus = True Then
            gUnit(AxisNo).MotorFreeActive = False
            Chk_MotorFree_Screen_No1.Checked = gUnit(AxisNo).MotorFreeActive

            Console.WriteLine("Chk_MotorFree_Screen_No1_CheckedChanged: " & Chk_MotorFree_Screen_No1.Checked.ToString)

            Exit Sub

        End If

        Console.WriteLine("Chk_MotorFree_Screen_No1_CheckedChanged: " & Chk_MotorFree_Screen_No1.Checked.ToString)

        Try
            If Chk_MotorFree_Screen_No1.Checked = True Then
                ' MotorFreeActive is set before the send, so if the write throws, the flag and the
                ' box already show the new state while the colour stays unchanged.
                gUnit(AxisNo).MotorFreeActive = True
                MD5130DCom.SendCommand_Screen_No_1(gUnit(AxisNo).gSerialPort, CmdMsgHOF)
                Chk_MotorFree_Screen_No1.BackColor = Color.Gold
            Else
                gUnit(AxisNo).MotorFreeActive = False
                MD5130DCom.SendCommand_Screen_No_1(gUnit(AxisNo).gSerialPort, CmdMsgHON)
                Chk_MotorFree_Screen_No1.BackColor = SystemColors.Control

            End If

        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod().Name)

        End Try

    End Sub

    ''' <summary>
    ''' Resets the unit by sending the literal "RST" with no DriveStatus guard, so it also works
    ''' while the unit is moving. It then clears the button, speed-edit and motor-free state.
    ''' </summary>
    Private Sub Btn_Start_RST_Screen_No1_Click(sender As Object, e As System.EventArgs) Handles Btn_Start_RST_Screen_No1.Click
        Dim MD5130DCom As New MD5130D_ComPort
        Dim AxisNo As Integer = 1

        Lab_UnitStatus_Screen_No1.Text = ""

        gSLMT_Flag = False

        If gUnit(AxisNo).gSerialPort Is Nothing Then : Exit Sub : End If
        If gUnit(AxisNo).gSerialPort.IsOpen = False Then : Exit Sub : End If

        Try
            MD5130DCom.SendCommand_Screen_No_1(gUnit(AxisNo).gSerialPort, "RST")
            Btn_Start_CNTp_Screen_No1.Enabled = True
            Btn_Start_CNTm_Screen_No1.Enabled = True
            gUnit(AxisNo).SpeedEditFlag = False
            ' MotorFreeActive is cleared before Checked is set, so the CheckedChanged event this
            ' triggers finds the two equal and exits without sending CmdMsgHON.
            gUnit(AxisNo).MotorFreeActive = False
            Chk_MotorFree_Screen_No1.Checked = gUnit(AxisNo).MotorFreeActive
            Chk_MotorFree_Screen_No1.BackColor = SystemColors.Control

        Catch ex As UnauthorizedAccessException
            Timer_Screen_No_1.Enabled = False
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodInfo.GetCurrentMethod().Name)

        End Try

    End Sub

    ''' <summary>
    ''' Copies message entries into gCMDRespTbl and gEEVTbl one by one, stopping at the first entry
    ''' whose RspNo is "FF"; that entry itself is not copied. Because the test is the constant
    ''' False, the _Jap tables are always the source.
    ''' </summary>
    Public Sub Command_Response_ErrorMessageTable_Creation()
        Dim Loop_Counter As Integer

        If False Then

            Loop_Counter = 0
            While (gCMDRespTbl_Eng(Loop_Counter).RspNo <> "FF")
                gCMDRespTbl(Loop_Counter).RspNo = gCMDRespTbl_Eng(Loop_Counter).RspNo
                gCMDRespTbl(Loop_Counter).ErrMsg = gCMDRespTbl_Eng(Loop_Counter).ErrMsg
                Loop_Counter = Loop_Counter + 1
            End While

            'Response Table Creation for Parameter Read and Write Commands(PRSandPRS)
            Loop_Counter = 0
            While (gEEVTbl_Eng(Loop_Counter).RspNo <> "FF")
                gEEVTbl(Loop_Counter).RspNo = gEEVTbl_Eng(Loop_Counter).RspNo
                gEEVTbl(Loop_Counter).ErrMsg = gEEVTbl_Eng(Loop_Counter).ErrMsg
                Loop_Counter = Loop_Counter + 1
            End While


        Else

            Loop_Counter = 0
            ' A source table with no "FF" entry would run Loop_Counter past its end and throw.
            ' Each target table must be at least as long as the part copied into it.
            While (gCMDRespTbl_Jap(Loop_Counter).RspNo <> "FF")
                gCMDRespTbl(Loop_Counter).RspNo = gCMDRespTbl_Jap(Loop_Counter).RspNo
                gCMDRespTbl(Loop_Counter).ErrMsg = gCMDRespTbl_Jap(Loop_Counter).ErrMsg
                Loop_Counter = Loop_Counter + 1
            End While

            'Response Table Creation for Parameter Read and Write Commands(PRSandPRS)
            Loop_Counter = 0
            While (gEEVTbl_Jap(Loop_Counter).RspNo <> "FF")
                gEEVTbl(Loop_Counter).RspNo = gEEVTbl_Jap(Loop_Counter).RspNo
                gEEVTbl(Loop_Counter).ErrMsg = gEEVTbl_Jap(Loop_Counter).ErrMsg
                Loop_Counter = Loop_Counter + 1
            End While

        End If

    End Sub
    ' パルス値の範囲チェック(その２)
    Public Function CheckMovingPulseValue(ByVal data As Long) As Boolean
        Dim returnValue As Boolean = True
        ' The range is inclusive at both ends, so a value equal to CmdMovingPulseMinValue or
        ' CmdMovingPulseMaxValue returns True.
        If (CmdMovingPulseMinValue <= data AndAlso data <= CmdMovingPulseMaxValue) = False Then
            returnValue = False
        End If
        Return returnValue
    End Function

    '小数点のKeyPress
    Public Function CheckKeyPressSignDecimalPoint(ByVal e As KeyPressEventArgs) As Boolean
        Dim SignSelect As Boolean
        SignSelect = False

        ' Returns True for a key that should be rejected, meaning anything other than a digit,
        ' backspace, '.', '-' or Enter. For example, 'a' returns True and '-' returns False; where
        ' '-' sits or how many '.' are typed is not checked here.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And _
           e.KeyChar <> vbBack And e.KeyChar <> "."c And _
           e.KeyChar <> "-" And e.KeyChar <> vbCr Then

            SignSelect = True
        End If

        Return SignSelect

    End Function

    '小数点のKeyPress
    Public Function CheckKeyPressSpeedDecimal(ByVal e As KeyPressEventArgs) As Boolean
        ' Same rule as CheckKeyPressSignDecimalPoint but without '.' and '-', so only unsigned
        ' digits, backspace and Enter pass.
        Dim SignSelect As Boolean
        SignSelect = False
        ' Allows only numers, backspace, Enter key
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And _
           e.KeyChar <> vbBack And e.KeyChar <> vbCr Then

            SignSelect = True
        End If
        Return SignSelect

    End Function

    ' 理解するのにシンプルにするため
    '  ゼロを置き換える解析
    Public Sub SetTextBoxLostFocus(ByVal Control As TextBox, ByVal Formatting As String)
        ' Reformats only text that parses as a Double and leaves anything else for the user to
        ' correct. For example, "1500" with Formatting "#,0" becomes "1,500" under a culture that
        ' groups digits with commas.
        Dim iDigit As Double = 0
        If Double.TryParse(Control.Text, iDigit) Then
            Control.Text = Double.Parse(Control.Text).ToString(Formatting)
        End If
    End Sub

    ' 理解するのにシンプルにするため
    '  全選択
    Public Sub SetTextBoxGotFocus(ByVal Control As TextBox, ByVal Formatting As String)
        Dim iDigit As Double = 0
        If Control.Text <> "" AndAlso Double.TryParse(Control.Text, iDigit) Then
            ' Commas are stripped before parsing and again after formatting, so even a grouping
            ' format such as "#,0" leaves plain digits for editing: "1,500" becomes "1500".
            Control.Text = Double.Parse(Control.Text.Replace(",", "")).ToString(Formatting).Replace(",", "")
        End If
        ' The text is selected even when it is empty or not numeric, so typing always replaces the
        ' whole entry.
        Control.SelectionStart = 0
        Control.SelectionLength = Control.TextLength

    End Sub

End Class
