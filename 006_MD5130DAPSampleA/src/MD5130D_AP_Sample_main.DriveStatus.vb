' Updates the status display for screen 1 from replies and event strings received for unit 1, and
' handles keyboard input in its ABS pulse box. Most reply handlers follow one pattern: they act
' only when the fifth character of the reply is "X", and they take the last two characters as a
' status code. "00" means success; any other code is looked up in gCMDRespTbl, and its message is
' written to Lab_UnitStatus_Screen_No1. RDT_DriveStatusDisp_Screen_No1 switches pairs of gray and
' red lamp labels so that only the active drive mode shows red, and RIN_InSignalStatus_Screen_No1
' turns a hex signal word into the two limit lamps. All methods except the two table lookups catch
' exceptions and write them to the console, so a failure leaves the screen partly updated rather
' than stopping the form.
Imports MD5130D_AP_Sample_A.MD5130D_ComPort
Imports MD5130D_AP_Sample_A.MD5130D_GPIBCommands
Imports System.Net.Sockets
Imports System.Xml.XPath

Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

    '''<sumary>
    ''' It's Form1.vb part. 
    '''</sumary>

#Region "Const variables definition"

#Region "String Format Const"
#End Region

#Region "Command  Const"
#End Region

#End Region

#Region "Public variables definition"

#End Region

#Region "Form1:: MotionBase Function [TextBox] "

#Region "Form1:: MotionBase Function:: RDT_DriveStatusDisp_Screen_No1"
    ''' <summary>
    ''' CmdType picks which of the ABS, INC, CNT or HOM lamps turns red, and Puls is written into
    ''' the ABS or INC box for the modes that carry a pulse value. For the six named command types
    ''' nothing changes unless gUnit(1).DriveStatus is True.
    ''' </summary>
    Private Sub RDT_DriveStatusDisp_Screen_No1(ByVal CmdType As String, Optional ByVal Puls As String = "")
        ' The unit index is fixed at 1, so this screen always reads gUnit(1).
        Dim unit As Integer = 1
        Try
            Select Case CmdType
                Case CmdTypeABS
                    ' When DriveStatus is False, this case leaves every lamp and text box as it
                    ' was.
                    If (gUnit(unit).DriveStatus = True) Then
                        Lbl_Screen_No1_ABS_DriveGray.Visible = False
                        Lbl_Screen_No1_ABS_DriveRed.Visible = True
                        Txt_ABS_Screen_No1.Text = Puls
                        ' SetTextBoxLostFocus is called only on the box that just received Puls;
                        ' the box that is cleared gets no such call.
                        SetTextBoxLostFocus(Txt_ABS_Screen_No1, FormattingConst)
                        Lbl_Screen_No1_INC_DriveGray.Visible = True
                        Lbl_Screen_No1_INC_DriveRed.Visible = False
                        ' The INC box is cleared so that only one of the two boxes shows a target
                        ' at a time.
                        Txt_INC_Screen_No1.Text = ""
                        Lbl_Screen_No1_CNT_DriveGray.Visible = True
                        Lbl_Screen_No1_CNT_DriveRed.Visible = False
                        Lbl_Screen_No1_HOM_DriveGray.Visible = True
                        Lbl_Screen_No1_HOM_DriveRed.Visible = False
                    End If

                Case CmdTypeINC
                    If (gUnit(unit).DriveStatus = True) Then
                        Lbl_Screen_No1_ABS_DriveGray.Visible = True
                        Lbl_Screen_No1_ABS_DriveRed.Visible = False
                        Txt_ABS_Screen_No1.Text = ""
                        Lbl_Screen_No1_INC_DriveGray.Visible = False
                        Lbl_Screen_No1_INC_DriveRed.Visible = True
                        Txt_INC_Screen_No1.Text = Puls
                        SetTextBoxLostFocus(Txt_INC_Screen_No1, FormattingConst)
                        Lbl_Screen_No1_CNT_DriveGray.Visible = True
                        Lbl_Screen_No1_CNT_DriveRed.Visible = False
                        Lbl_Screen_No1_HOM_DriveGray.Visible = True
                        Lbl_Screen_No1_HOM_DriveRed.Visible = False
                    End If

                ' ABA sets the same lamps and box as ABS.
                Case CmdTypeABA
                    If (gUnit(unit).DriveStatus = True) Then
                        Lbl_Screen_No1_ABS_DriveGray.Visible = False
                        Lbl_Screen_No1_ABS_DriveRed.Visible = True
                        Txt_ABS_Screen_No1.Text = Puls
                        SetTextBoxLostFocus(Txt_ABS_Screen_No1, FormattingConst)
                        Lbl_Screen_No1_INC_DriveGray.Visible = True
                        Lbl_Screen_No1_INC_DriveRed.Visible = False
                        Txt_INC_Screen_No1.Text = ""
                        Lbl_Screen_No1_CNT_DriveGray.Visible = True
                        Lbl_Screen_No1_CNT_DriveRed.Visible = False
                        Lbl_Screen_No1_HOM_DriveGray.Visible = True
                        Lbl_Screen_No1_HOM_DriveRed.Visible = False
                    End If

                ' ICA sets the same lamps and box as INC.
                Case CmdTypeICA
                    If (gUnit(unit).DriveStatus = True) Then
                        Lbl_Screen_No1_ABS_DriveGray.Visible = True
                        Lbl_Screen_No1_ABS_DriveRed.Visible = False
                        Txt_ABS_Screen_No1.Text = ""
                        Lbl_Screen_No1_INC_DriveGray.Visible = False
                        Lbl_Screen_No1_INC_DriveRed.Visible = True
                        Txt_INC_Screen_No1.Text = Puls
                        SetTextBoxLostFocus(Txt_INC_Screen_No1, FormattingConst)
                        Lbl_Screen_No1_CNT_DriveGray.Visible = True
                        Lbl_Screen_No1_CNT_DriveRed.Visible = False
                        Lbl_Screen_No1_HOM_DriveGray.Visible = True
                        Lbl_Screen_No1_HOM_DriveRed.Visible = False
                    End If

                ' CNT and HOM ignore Puls and clear both text boxes.
                Case CmdTypeCNT
                    If (gUnit(unit).DriveStatus = True) Then
                        Lbl_Screen_No1_ABS_DriveGray.Visible = True
                        Lbl_Screen_No1_ABS_DriveRed.Visible = False
                        Txt_ABS_Screen_No1.Text = ""
                        Lbl_Screen_No1_INC_DriveGray.Visible = True
                        Lbl_Screen_No1_INC_DriveRed.Visible = False
                        Txt_INC_Screen_No1.Text = ""
                        Lbl_Screen_No1_CNT_DriveGray.Visible = False
                        Lbl_Screen_No1_CNT_DriveRed.Visible = True
                        Lbl_Screen_No1_HOM_DriveGray.Visible = True
                        Lbl_Screen_No1_HOM_DriveRed.Visible = False
                    End If

                Case CmdTypeHOM
                    If (gUnit(unit).DriveStatus = True) Then
                        Lbl_Screen_No1_ABS_DriveGray.Visible = True
                        Lbl_Screen_No1_ABS_DriveRed.Visible = False
                        Txt_ABS_Screen_No1.Text = ""
                        Lbl_Screen_No1_INC_DriveGray.Visible = True
                        Lbl_Screen_No1_INC_DriveRed.Visible = False
                        Txt_INC_Screen_No1.Text = ""
                        Lbl_Screen_No1_CNT_DriveGray.Visible = True
                        Lbl_Screen_No1_CNT_DriveRed.Visible = False
                        Lbl_Screen_No1_HOM_DriveGray.Visible = False
                        Lbl_Screen_No1_HOM_DriveRed.Visible = True
                    End If

                ' Any unrecognised type sets all four lamps to gray without checking DriveStatus,
                ' and it leaves both text boxes untouched.
                Case Else
                    Lbl_Screen_No1_ABS_DriveGray.Visible = True
                    Lbl_Screen_No1_ABS_DriveRed.Visible = False
                    Lbl_Screen_No1_INC_DriveGray.Visible = True
                    Lbl_Screen_No1_INC_DriveRed.Visible = False
                    Lbl_Screen_No1_CNT_DriveGray.Visible = True
                    Lbl_Screen_No1_CNT_DriveRed.Visible = False
                    Lbl_Screen_No1_HOM_DriveGray.Visible = True
                    Lbl_Screen_No1_HOM_DriveRed.Visible = False

            End Select

        Catch ex As Exception
            ' The exception is swallowed after logging its message, the class name and this
            ' method's name, so any lamps already switched stay switched.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
#End Region

#Region "Form1:: MotionBase Function:: ABS_DriveStatus_Screen_No1"
    ''' <summary>
    ''' Handles the reply to an ABS command. If the fifth character is not "X", nothing happens and
    ''' the box keeps whatever enabled state it had.
    ''' </summary>
    Private Sub ABS_DriveStatus_Screen_No1(ByVal Data As String)
        Dim UnitStatus As String
        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                ' For example, a reply ending in "05" gives UnitStatus "05", which is then looked
                ' up in the response table.
                UnitStatus = MD5130D_VbStrings.Right(Data, 2)
                If UnitStatus = "00" Then
                    Txt_ABS_Screen_No1.Enabled = True
                    Exit Sub
                Else
                    ' The box is re-enabled on the error path as well, so the user can enter a new
                    ' value after a failure.
                    Txt_ABS_Screen_No1.Enabled = True
                    CMD_DriveStatus_ErrorMSG_Screen_No1(UnitStatus)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
#End Region

#Region "Form1:: MotionBase Function:: INC_DriveStatus_Screen_No1"
    ''' <summary>
    ''' Handles the reply to an INC command. It follows the ABS handler step for step, but acts on
    ''' the INC box.
    ''' </summary>
    Private Sub INC_DriveStatus_Screen_No1(ByVal Data As String)
        Dim UnitStatus As String
        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                UnitStatus = MD5130D_VbStrings.Right(Data, 2)
                If UnitStatus = "00" Then
                    Txt_INC_Screen_No1.Enabled = True
                    Exit Sub
                Else
                    Txt_INC_Screen_No1.Enabled = True
                    CMD_DriveStatus_ErrorMSG_Screen_No1(UnitStatus)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
#End Region

#Region "Form1:: MotionBase Function:: SST_DriveStatus_Screen_No1"
    ''' <summary>
    ''' On success both the ABS and INC boxes are re-enabled; on an error code only the message is
    ''' shown, and the boxes keep their current state.
    ''' </summary>
    Private Sub SST_DriveStatus_Screen_No1(ByVal Data As String)
        Dim UnitStatus As String
        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                UnitStatus = MD5130D_VbStrings.Right(Data, 2)
                If UnitStatus = "00" Then
                    Txt_ABS_Screen_No1.Enabled = True
                    Txt_INC_Screen_No1.Enabled = True

                    Exit Sub
                Else
                    CMD_DriveStatus_ErrorMSG_Screen_No1(UnitStatus)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
#End Region

#Region "Form1:: MotionBase Function:: CNT_DriveStatus_Screen_No1"
    ''' <summary>
    ''' On success nothing changes here. On an error code both continuous-start buttons are enabled
    ''' again, before the message is looked up.
    ''' </summary>
    Private Sub CNT_DriveStatus_Screen_No1(ByVal Data As String)
        Dim UnitStatus As String
        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                UnitStatus = MD5130D_VbStrings.Right(Data, 2)
                If UnitStatus = "00" Then

                    Exit Sub
                Else
                    Btn_Start_CNTp_Screen_No1.Enabled = True
                    Btn_Start_CNTm_Screen_No1.Enabled = True
                    CMD_DriveStatus_ErrorMSG_Screen_No1(UnitStatus)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
#End Region

#Region "Form1:: MotionBase Function:: HOM_DriveStatus_Screen_No1"
    ''' <summary>
    ''' HOM replies only report non-zero codes; no control state is touched.
    ''' </summary>
    Private Sub HOM_DriveStatus_Screen_No1(ByVal Data As String)
        Dim UnitStatus As String

        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                UnitStatus = MD5130D_VbStrings.Right(Data, 2)
                If UnitStatus = "00" Then
                    Exit Sub
                Else
                    CMD_DriveStatus_ErrorMSG_Screen_No1(UnitStatus)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
#End Region

#Region "Form1:: MotionBase Function:: RST_DriveStatus_Screen_No1"
    ''' <summary>
    ''' RST replies are handled like HOM replies: only an error code changes the screen, through the
    ''' status label.
    ''' </summary>
    Private Sub RST_DriveStatus_Screen_No1(ByVal Data As String)
        Dim UnitStatus As String
        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then

                UnitStatus = MD5130D_VbStrings.Right(Data, 2)
                If UnitStatus = "00" Then
                    Exit Sub
                Else
                    CMD_DriveStatus_ErrorMSG_Screen_No1(UnitStatus)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
#End Region

#Region "Form1:: MotionBase Function:: SAP_DriveStatus_Screen_No1"

    ''' <summary>
    ''' SAP replies also report only non-zero codes through the status label.
    ''' </summary>
    Private Sub SAP_DriveStatus_Screen_No1(ByVal Data As String)
        Dim UnitStatus As String

        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                UnitStatus = MD5130D_VbStrings.Right(Data, 2)
                If UnitStatus = "00" Then
                    Exit Sub
                Else
                    CMD_DriveStatus_ErrorMSG_Screen_No1(UnitStatus)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
#End Region

#Region "Form1:: MotionBase Function:: SPD_DriveStatus_Screen_No1"
    ''' <summary>
    ''' SpeedEditFlag of unit 1 is cleared whatever the status code is, as long as the reply carries
    ''' "X" in the fifth position.
    ''' </summary>
    Private Sub SPD_DriveStatus_Screen_No1(ByVal Data As String)
        Dim UnitStatus As String
        Dim unit As Integer = 1

        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                UnitStatus = MD5130D_VbStrings.Right(Data, 2)
                If UnitStatus = "00" Then

                    gUnit(unit).SpeedEditFlag = False
                    Exit Sub
                Else
                    gUnit(unit).SpeedEditFlag = False
                    CMD_DriveStatus_ErrorMSG_Screen_No1(UnitStatus)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
#End Region

#Region "Form1:: MotionBase Function:: HOF_HON_DriveStatus_Screen_No1"
    ''' <summary>
    ''' HOF and HON replies share this handler, which only reports non-zero codes.
    ''' </summary>
    Private Sub HOF_HON_DriveStatus_Screen_No1(ByVal Data As String)
        Dim UnitStatus As String
        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                UnitStatus = MD5130D_VbStrings.Right(Data, 2)
                If UnitStatus = "00" Then

                    Exit Sub
                Else

                    CMD_DriveStatus_ErrorMSG_Screen_No1(UnitStatus)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region

#End Region

#Region "Form1:: MotionBase Function:: HW Control [Label]"

#Region "Form1:: MotionBase Function:: RIN_InSignalStatus_Screen_No1"   'Select in group 2
    ''' <summary>
    ''' Decodes four hex digits, taken from zero-based index 14 of Data, into a 16-character string
    ''' of 0s and 1s, most significant bit first. InSignalPos.Lmtm and InSignalPos.Lmtp are string
    ''' indexes, so index 0 is bit 15 and index 15 is bit 0.
    ''' </summary>
    Private Sub RIN_InSignalStatus_Screen_No1(ByVal Data As String)
        Dim bitString As String
        Dim pintAnswer As Long
        Dim bitOne As Integer
        Try
            ' InputLogic sets the polarity: under FALSE_ a 0 bit lights the red lamp, otherwise a
            ' 1 bit does.
            If InputLogic = FALSE_ Then
                ' The binary text is parsed as a decimal Long because up to 16 digits exceed
                ' Int32. For example, "0001" gives 1, then "1", then 1, and formats back to
                ' "0000000000000001". "8001" gives 32769, then "1000000000000001".
                pintAnswer = Int64.Parse(Convert.ToString(Convert.ToInt32(Data.Substring(14, 4), 16), 2))
                bitString = pintAnswer.ToString("0000000000000000")
                ' A bit of 0 or 1 parses to that integer. A Data value shorter than 18 characters
                ' throws, and the lamps keep their previous state.
                bitOne = Int32.Parse(bitString.Substring(InSignalPos.Lmtm, 1))

                If bitOne = 0 Then
                    Lbl_Screen_No1_HLMTM_DriveGray.Visible = FALSE_
                    Lbl_Screen_No1_HLMTM_DriveRed.Visible = TRUE_
                Else
                    Lbl_Screen_No1_HLMTM_DriveGray.Visible = TRUE_
                    Lbl_Screen_No1_HLMTM_DriveRed.Visible = FALSE_
                End If

                bitOne = Int32.Parse(bitString.Substring(InSignalPos.Lmtp, 1))
                If bitOne = 0 Then
                    Lbl_Screen_No1_HLMTP_DriveGray.Visible = FALSE_
                    Lbl_Screen_No1_HLMTP_DriveRed.Visible = TRUE_
                Else
                    Lbl_Screen_No1_HLMTP_DriveGray.Visible = TRUE_
                    Lbl_Screen_No1_HLMTP_DriveRed.Visible = FALSE_
                End If
            Else
                ' The conversion is repeated in this branch; only the bit value that lights the
                ' lamps differs.
                pintAnswer = Int64.Parse(Convert.ToString(Convert.ToInt32(Data.Substring(14, 4), 16), 2))
                bitString = pintAnswer.ToString("0000000000000000")
                bitOne = Int32.Parse(bitString.Substring(InSignalPos.Lmtm, 1))

                If bitOne = 1 Then
                    Lbl_Screen_No1_HLMTM_DriveGray.Visible = FALSE_
                    Lbl_Screen_No1_HLMTM_DriveRed.Visible = TRUE_
                Else
                    Lbl_Screen_No1_HLMTM_DriveGray.Visible = TRUE_
                    Lbl_Screen_No1_HLMTM_DriveRed.Visible = FALSE_
                End If

                bitOne = Int32.Parse(bitString.Substring(InSignalPos.Lmtp, 1))
                If bitOne = 1 Then
                    Lbl_Screen_No1_HLMTP_DriveGray.Visible = FALSE_
                    Lbl_Screen_No1_HLMTP_DriveRed.Visible = TRUE_
                Else
                    Lbl_Screen_No1_HLMTP_DriveGray.Visible = TRUE_
                    Lbl_Screen_No1_HLMTP_DriveRed.Visible = FALSE_
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
#End Region

#Region "Form1:: MotionBase Function:: EEV_DriveStatus_Screen_No1"
    ''' <summary>
    ''' The check only requires an "X" anywhere in Data, but the event code is always read from the
    ''' fixed zero-based positions 7 and 8, wherever the "X" was found.
    ''' </summary>
    Private Sub EEV_DriveStatus_Screen_No1(ByVal Data As String)
        Dim UnitStatus As String
        Dim BitPoint As Integer

        Try
            BitPoint = Data.IndexOf("X", 0)
            If BitPoint <> -1 Then
                ' If Data is shorter than nine characters, Substring throws, and the event message
                ' is not shown.
                UnitStatus = Data.Substring(7, 2)
                CMD_DriveStatus_EventMSG_Screen_No1(UnitStatus)

            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region

#Region "Form1:: MotionBase Function:: CMD_DriveStatus_ErrorMSG_Screen_No1"
    ''' <summary>
    ''' Searches gCMDRespTbl in order until it reaches an entry whose RspNo is "FF". The first
    ''' matching entry sets the status text; if nothing matches, the label keeps its old text.
    ''' </summary>
    Private Sub CMD_DriveStatus_ErrorMSG_Screen_No1(ByVal RepData As String)
        Dim cmdCnt As Integer = 0
        ' The table must end with an "FF" entry, or the index runs past the end and the exception
        ' reaches the caller's catch. A code of "FF" itself can never be matched.
        While gCMDRespTbl(cmdCnt).RspNo <> "FF"
            If gCMDRespTbl(cmdCnt).RspNo = RepData Then
                Lab_UnitStatus_Screen_No1.Text = gCMDRespTbl(cmdCnt).ErrMsg
                Exit Sub
            End If
            cmdCnt = cmdCnt + 1
        End While
    End Sub
#End Region


    ''' <summary>
    ''' Uses the same sentinel-terminated linear search, over gEEVTbl, for event codes from
    ''' EEV_DriveStatus_Screen_No1. It has no catch of its own, so exceptions go to that caller.
    ''' </summary>
    Private Sub CMD_DriveStatus_EventMSG_Screen_No1(ByVal EEV_Code As String)
        Dim linePoint As Integer = 0
        While gEEVTbl(linePoint).RspNo <> "FF"
            If gEEVTbl(linePoint).RspNo = EEV_Code Then
                Lab_UnitStatus_Screen_No1.Text = gEEVTbl(linePoint).ErrMsg
                Select Case EEV_Code
                    ' For these event codes the continuous-start buttons are enabled again after
                    ' the message is shown; other codes only change the text.
                    Case "10", "20", _
                        "21", "22", "23", "25", "35"
                        Btn_Start_CNTp_Screen_No1.Enabled = True
                        Btn_Start_CNTm_Screen_No1.Enabled = True
                End Select

                Exit Sub
            End If
            linePoint = linePoint + 1
        End While
    End Sub

#Region "Form1:: PC conrtrol Function:: Txt_ABS_Screen_No1_KeyDown"
    ''' <summary>
    ''' Filters keys typed into the ABS box. Ctrl+V pastes a cleaned number, Ctrl+C copies, Enter
    ''' validates the value, decimal keys are blocked and a second minus sign is blocked.
    ''' </summary>
    Private Sub Txt_ABS_Screen_No1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt_ABS_Screen_No1.KeyDown

        Dim i As Integer
        Dim pintAnswer As Long

        Dim doubleMinVel As Double = 0
        Dim doubleMaxVel As Double = 0
        Dim clip As String
        Dim str As String = ""
        Dim port As New MD5130D_ComPort
        Dim str_one As String


        Try

            If e.Control = TRUE_ Then
                If e.KeyCode = Keys.V Then
                    ' The built-in paste is suppressed, so only the filtered text below reaches
                    ' the box.
                    e.SuppressKeyPress = True
                    If Clipboard.ContainsText() = TRUE_ Then
                        clip = Clipboard.GetText()
                        If Len(clip) = 0 Then
                            Exit Sub
                        End If

                        str = ""
                        pintAnswer = 0 'Integer is not working
                        ' The characters are scanned with the 1-based Mid. Digits are kept and
                        ' spaces are skipped. A minus sign is kept only in first place; anywhere
                        ' else, or a period, letter or listed symbol, turns the whole result into
                        ' "0". For example, "-123" gives "-123", "1 2" gives "12", "12-3" gives
                        ' "0" and "1.5" gives "0".
                        For i = 1 To clip.Length
                            str_one = Mid(clip, i, 1)
                            If ((str_one >= "0") AndAlso (str_one <= "9")) Then 'Is numeric
                                str += Mid(clip, i, 1)
                            ElseIf str_one = "-" Then 'Negative symbol
                                If i = 1 Then
                                    str += Mid(clip, i, 1)
                                Else
                                    ' Digits collected before the misplaced minus sign are thrown
                                    ' away, not kept.
                                    str = "0"
                                    Exit For
                                End If
                            ElseIf str_one = "." Then 'Decimal symbol
                                str = "0"
                                Exit For
                            ElseIf str_one <> " " AndAlso str_one <> "" Then
                                'if character is letter or symbols
                                If (((str_one >= "A") AndAlso (str_one <= "Z")) OrElse ((str_one >= "a") AndAlso (str_one <= "z"))) OrElse _
                                    (((str_one >= "!") AndAlso (str_one <= "/")) OrElse ((str_one >= ":") AndAlso (str_one <= "@"))) OrElse _
                                    (((str_one >= "[") AndAlso (str_one <= "`")) OrElse ((str_one >= "{") AndAlso (str_one <= "}"))) Then
                                    str = "0"
                                    Exit For
                                End If
                            End If
                        Next

                        If MD5130D_VbStrings.Right(str, 1) = "." Then
                            str &= "0"
                        End If

                        ' The box's whole text is replaced, not inserted at the caret. A clipboard
                        ' holding only spaces leaves the box empty.
                        Txt_ABS_Screen_No1.Text = str
                    End If
                ElseIf e.KeyCode = Keys.C Then
                    If Len(Txt_ABS_Screen_No1.Text) > 0 Then
                        ' The length check matters because Clipboard.SetText throws on an empty
                        ' string.
                        Clipboard.SetText(Txt_ABS_Screen_No1.Text)
                    End If
                End If

                ' Every Ctrl combination ends here, so Ctrl+Enter never reaches the Enter branch
                ' below.
                Exit Sub
            ElseIf e.KeyCode = Keys.Enter Then
                ' Long.Parse throws on an empty box or on "-" alone; that exception is logged, and
                ' the focus stays in the box.
                If CheckMovingPulseValue(Long.Parse(Txt_ABS_Screen_No1.Text)) = FALSE_ Then
                    Exit Sub
                End If

                ' Focus leaves the box only after the value has passed CheckMovingPulseValue, so a
                ' rejected value keeps the box focused.
                Lab_UnitStatus_Screen_No1.Focus()

            ElseIf e.KeyCode = Keys.Decimal OrElse e.KeyCode = Keys.OemPeriod Then
                ' Decimal point keys are suppressed because pulse values are whole numbers.
                e.SuppressKeyPress = True

            ElseIf e.KeyCode = Keys.Subtract OrElse e.KeyCode = Keys.OemMinus Then
                ' Only one minus sign may be typed; where it is placed is not checked here.
                If Txt_ABS_Screen_No1.Text.IndexOf("-") <> -1 Then
                    e.SuppressKeyPress = True

                End If
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
#End Region


#End Region

End Class
