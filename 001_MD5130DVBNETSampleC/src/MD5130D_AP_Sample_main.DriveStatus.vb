' Shows unit 1's drive state on Screen No 1 and handles replies, input signals and events for it.
' RDT_DriveStatusDisp_Screen_No1 lights one red label in each gray/red pair from the command type.
' Each *_DriveStatus_Screen_No1 handler acts only on a reply whose fifth character is "X" and
' reads the error code from its last two characters. Error and event codes are turned into status
' text by walking gCMDRespTbl or gEEVTbl up to an "FF" entry. gSLMT_Flag is set by the event
' handler and keeps its red limit label lit against later input-signal refreshes. The ABS text box
' handlers filter keys and paste, block typing while gUnit(1).DriveStatus is True, and check the
' pulse value with CheckMovingPulseValue before formatting it.
Option Explicit On
Imports System
Imports System.IO.Ports

Imports System.Runtime.InteropServices
Imports System.Reflection.MethodBase
Imports System.Management

Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

#Region "Screen No1"
    ''' <summary>
    ''' Lights exactly one of the ABS, INC, CNT and HOM red labels and grays the other three, but
    ''' only while gUnit(1).DriveStatus is True; otherwise a known command type changes nothing. ABA
    ''' shares the ABS display and ICA shares the INC display. Puls goes into the matching text box
    ''' and the other box is cleared. CNT and HOM clear both boxes. For example, CmdTypeICA with
    ''' Puls "500" while driving lights INC red and puts "500" in Txt_INC_Screen_No1.
    ''' </summary>
    Private Sub RDT_DriveStatusDisp_Screen_No1(ByVal CmdType As String, ByVal Puls As String)
        Dim UnitNo As Integer = 1
        Try
            Select Case CmdType
                Case CmdTypeABS
                    If gUnit(UnitNo).DriveStatus Then
                        Lbl_Screen_No1_ABS_DriveGray.Visible = False
                        Lbl_Screen_No1_ABS_DriveRed.Visible = True
                        Txt_ABS_Screen_No1.Text = Puls
                        ' The text is written by code, so no focus change happens here; the same
                        ' lost-focus formatting that the Validated handler uses is applied
                        ' directly.
                        SetTextBoxLostFocus(Txt_ABS_Screen_No1, FormattingConst)
                        Lbl_Screen_No1_INC_DriveGray.Visible = True
                        Lbl_Screen_No1_INC_DriveRed.Visible = False
                        Txt_INC_Screen_No1.Text = ""
                        Lbl_Screen_No1_CNT_DriveGray.Visible = True
                        Lbl_Screen_No1_CNT_DriveRed.Visible = False
                        Lbl_Screen_No1_HOM_DriveGray.Visible = True
                        Lbl_Screen_No1_HOM_DriveRed.Visible = False
                    End If
                Case CmdTypeINC
                    If gUnit(UnitNo).DriveStatus Then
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
                Case CmdTypeABA
                    If gUnit(UnitNo).DriveStatus Then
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
                Case CmdTypeICA
                    If gUnit(UnitNo).DriveStatus Then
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
                Case CmdTypeCNT
                    If gUnit(UnitNo).DriveStatus Then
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
                    If gUnit(UnitNo).DriveStatus Then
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
                ' An unknown command type grays all four labels even when DriveStatus is False,
                ' and leaves both text boxes as they are.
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
            ' Every handler in this file logs the message with the class and method name to the
            ' console and swallows the exception, so a short or malformed reply never escapes into
            ' the UI event loop.
            Console.WriteLine(ex.Message & " "c & Me.GetType.Name & "::" & GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Mid is 1-based, so character 5 is tested, and Right takes the last two characters as the
    ''' error code. For example, a reply whose fifth character is "X" and which ends in "07" gives
    ''' Err_Code "07". Either way the ABS box is re-enabled, and a non-"00" code also puts its
    ''' message in the status label. Replies without "X" at position 5 are ignored.
    ''' </summary>
    Private Sub ABS_DriveStatus_Screen_No1(ByVal Data As String)
        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                Dim Err_Code As String = MD5130D_VbStrings.Right(Data, 2)
                If Err_Code = "00" Then
                    Txt_ABS_Screen_No1.Enabled = True   'ABS end
                Else
                    Txt_ABS_Screen_No1.Enabled = True   'ABS end
                    CMD_DriveStatus_ErrorMSG_Screen_No1(Err_Code)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " "c & Me.GetType.Name & "::" & GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the ABS handler, but for the INC box: it is re-enabled on success and on
    ''' error, and an error also shows the message.
    ''' </summary>
    Private Sub INC_DriveStatus_Screen_No1(ByVal Data As String)
        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                Dim Err_Code As String = MD5130D_VbStrings.Right(Data, 2)
                If Err_Code = "00" Then
                    Txt_INC_Screen_No1.Enabled = True   'INC end
                Else
                    Txt_INC_Screen_No1.Enabled = True   'INC end
                    CMD_DriveStatus_ErrorMSG_Screen_No1(Err_Code)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " "c & Me.GetType.Name & "::" & GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Both position boxes are re-enabled only when the code is "00". On an error only the message
    ''' is shown, and the boxes keep their current Enabled state.
    ''' </summary>
    Private Sub SST_DriveStatus_Screen_No1(ByVal Data As String)
        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                Dim Err_Code As String = MD5130D_VbStrings.Right(Data, 2)
                If Err_Code = "00" Then
                    Txt_ABS_Screen_No1.Enabled = True   'ABS end
                    Txt_INC_Screen_No1.Enabled = True   'INC end
                Else
                    CMD_DriveStatus_ErrorMSG_Screen_No1(Err_Code)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " "c & Me.GetType.Name & "::" & GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' A "00" reply does nothing here. The CNT start buttons are then re-enabled by
    ''' CMD_DriveStatus_EventMSG_Screen_No1 when a matching event code arrives. On an error both
    ''' buttons are re-enabled at once, because no such event is relied on.
    ''' </summary>
    Private Sub CNT_DriveStatus_Screen_No1(ByVal Data As String)
        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                Dim Err_Code As String = MD5130D_VbStrings.Right(Data, 2)
                If Err_Code = "00" Then
                Else
                    Btn_Start_CNTp_Screen_No1.Enabled = True
                    Btn_Start_CNTm_Screen_No1.Enabled = True
                    CMD_DriveStatus_ErrorMSG_Screen_No1(Err_Code)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " "c & Me.GetType.Name & "::" & GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Reports a non-"00" code only; a successful completion changes no controls.
    ''' </summary>
    Private Sub HOM_DriveStatus_Screen_No1(ByVal Data As String)
        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                Dim Err_Code As String = MD5130D_VbStrings.Right(Data, 2)
                If Err_Code = "00" Then
                Else
                    CMD_DriveStatus_ErrorMSG_Screen_No1(Err_Code)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " "c & Me.GetType.Name & "::" & GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Same report-only pattern as HOM: the status label changes only for a non-"00" code.
    ''' </summary>
    Private Sub RST_DriveStatus_Screen_No1(ByVal Data As String)
        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                Dim Err_Code As String = MD5130D_VbStrings.Right(Data, 2)
                If Err_Code = "00" Then
                Else
                    CMD_DriveStatus_ErrorMSG_Screen_No1(Err_Code)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " "c & Me.GetType.Name & "::" & GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Same report-only pattern: only a non-"00" completion code reaches the status label.
    ''' </summary>
    Private Sub SAP_DriveStatus_Screen_No1(ByVal Data As String)
        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                Dim Err_Code As String = MD5130D_VbStrings.Right(Data, 2)
                If Err_Code = "00" Then
                Else
                    CMD_DriveStatus_ErrorMSG_Screen_No1(Err_Code)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " "c & Me.GetType.Name & "::" & GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' SpeedEditFlag for unit 1 is cleared on any completion reply, success or error, so it does
    ''' not stay set after the controller has answered.
    ''' </summary>
    Private Sub SPD_DriveStatus_Screen_No1(ByVal Data As String)
        Dim UnitNo As Integer = 1
        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                Dim Err_Code As String = MD5130D_VbStrings.Right(Data, 2)
                If Err_Code = "00" Then
                    gUnit(UnitNo).SpeedEditFlag = False
                Else
                    gUnit(UnitNo).SpeedEditFlag = False
                    CMD_DriveStatus_ErrorMSG_Screen_No1(Err_Code)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " "c & Me.GetType.Name & "::" & GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Report-only handler shared by the HOF and HON replies.
    ''' </summary>
    Private Sub HOF_HON_DriveStatus_Screen_No1(ByVal Data As String)
        Try
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                Dim Err_Code As String = MD5130D_VbStrings.Right(Data, 2)
                If Err_Code = "00" Then
                Else
                    CMD_DriveStatus_ErrorMSG_Screen_No1(Err_Code)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " "c & Me.GetType.Name & "::" & GetCurrentMethod.Name)
        End Try
    End Sub

#End Region

#Region "Screen 1,2"
    ''' <summary>
    ''' Characters 15 to 18 (zero-based Substring(14, 4)) are read as four hex digits and turned
    ''' into a binary string. Long.Parse then drops the string into a number so ToString can
    ''' zero-pad it to 16 digits. For example, "00F0" gives 240, then "11110000", then
    ''' "0000000011110000". Index 0 is the most significant bit, and InSignalPos positions index
    ''' into this string. Data shorter than 18 characters throws and is only logged.
    ''' </summary>
    Private Sub RIN_InSignalStatus_Screen_No1(ByVal Data As String)
        Dim BinBuff As String
        Try
            BinBuff = Long.Parse(Convert.ToString(Convert.ToInt32(Data.Substring(14, 4), 16), 2)).ToString("0000000000000000")
            ' A 0 bit lights the limit red. A 1 bit grays it only while gSLMT_Flag is False, so a
            ' limit lit by the event handler is not cleared by this periodic refresh.
            If Int32.Parse(BinBuff.Substring(InSignalPos.Lmtm, 1)) = 0 Then    'HLMTM
                Lbl_Screen_No1_HLMTM_DriveGray.Visible = False
                Lbl_Screen_No1_HLMTM_DriveRed.Visible = True
            Else
                If gSLMT_Flag = False Then
                    Lbl_Screen_No1_HLMTM_DriveGray.Visible = True
                    Lbl_Screen_No1_HLMTM_DriveRed.Visible = False
                End If
            End If

            If Int32.Parse(BinBuff.Substring(InSignalPos.Lmtp, 1)) = 0 Then    'HLMTP
                Lbl_Screen_No1_HLMTP_DriveGray.Visible = False
                Lbl_Screen_No1_HLMTP_DriveRed.Visible = True
            Else
                If gSLMT_Flag = False Then
                    Lbl_Screen_No1_HLMTP_DriveGray.Visible = True
                    Lbl_Screen_No1_HLMTP_DriveRed.Visible = False
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " "c & Me.GetType.Name & "::" & GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one accepts "X" anywhere in Data, not just at position 5.
    ''' The event code is taken from characters 8 and 9 (zero-based index 7).
    ''' </summary>
    Private Sub EEV_DriveStatus_Screen_No1(ByVal Data As String)
        Dim EEV_Code As String

        Try
            Dim Offset As Integer = Data.IndexOf("X", 0)
            If Offset <> -1 Then
                EEV_Code = Data.Substring(7, 2)  'Event Code (2 Byte)
                CMD_DriveStatus_EventMSG_Screen_No1(EEV_Code)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " "c & Me.GetType.Name & "::" & GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Linear search that stops at the "FF" sentinel row. A matching RspNo puts its ErrMsg in the
    ''' status label; no match leaves the label unchanged. The table must contain an "FF" row, or
    ''' the index runs past the end and the caller's Try logs the exception. A code of "FF" itself
    ''' can never match.
    ''' </summary>
    Private Sub CMD_DriveStatus_ErrorMSG_Screen_No1(ByVal RepData As String)
        Dim i As Integer = 0

        While gCMDRespTbl(i).RspNo <> "FF"
            If gCMDRespTbl(i).RspNo = RepData Then
                Lab_UnitStatus_Screen_No1.Text = gCMDRespTbl(i).ErrMsg
                Exit While
            End If
            i += 1
        End While
    End Sub

    ''' <summary>
    ''' Same sentinel search over the event table. After a match, codes 10, 20, 21, 22, 23, 25 and
    ''' 35 re-enable the CNT start buttons, both limit labels are reset, and 20/22 or 21/23 relight
    ''' one of them. For example, code "21" enables the buttons, turns HLMTM red and sets
    ''' gSLMT_Flag, so RIN_InSignalStatus_Screen_No1 will not gray HLMTM again. An unmatched code
    ''' changes nothing.
    ''' </summary>
    Private Sub CMD_DriveStatus_EventMSG_Screen_No1(ByVal EEV_Code As String)

        Dim i As Integer = 0

        While gEEVTbl(i).RspNo <> "FF"                       'for Event code=EEVxx
            If gEEVTbl(i).RspNo = EEV_Code Then             'Event Code Search
                Lab_UnitStatus_Screen_No1.Text = gEEVTbl(i).ErrMsg
                If EEV_Code = "10" OrElse EEV_Code = "20" OrElse _
                        EEV_Code = "21" OrElse _
                        EEV_Code = "22" OrElse _
                        EEV_Code = "23" OrElse _
                        EEV_Code = "25" OrElse _
                        EEV_Code = "35" Then
                    Btn_Start_CNTp_Screen_No1.Enabled = True
                    Btn_Start_CNTm_Screen_No1.Enabled = True    'Screen No 1 
                End If

                ' The reset runs on every matched event, so any event clears a limit lit by an
                ' earlier one unless this event relights it.
                gSLMT_Flag = False
                Lbl_Screen_No1_HLMTP_DriveGray.Visible = True
                Lbl_Screen_No1_HLMTP_DriveRed.Visible = False
                Lbl_Screen_No1_HLMTM_DriveGray.Visible = True
                Lbl_Screen_No1_HLMTM_DriveRed.Visible = False

                If EEV_Code = "20" OrElse EEV_Code = "22" Then
                    Lbl_Screen_No1_HLMTP_DriveGray.Visible = False
                    Lbl_Screen_No1_HLMTP_DriveRed.Visible = True
                    gSLMT_Flag = True
                ElseIf EEV_Code = "21" OrElse EEV_Code = "23" Then
                    Lbl_Screen_No1_HLMTM_DriveGray.Visible = False
                    Lbl_Screen_No1_HLMTM_DriveRed.Visible = True
                    gSLMT_Flag = True
                End If
                Exit While
            End If
            i += 1
        End While
    End Sub

#End Region

#Region "Controlls Screen_No1"
    ''' <summary>
    ''' Ctrl+V is taken over so a paste cannot bring in anything but an optionally signed whole
    ''' number. Ctrl+C copies the box. Plain Enter checks the value, and decimal-point keys and a
    ''' second minus sign are blocked. The MD5130D_ComPort instance is created but not used in this
    ''' method.
    ''' </summary>
    Private Sub Txt_ABS_Screen_No1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt_ABS_Screen_No1.KeyDown
        Dim buff As String = ""
        Dim i As Integer
        Dim CoversionBuff As Double = 0.0   'Conversion value First
        Dim tmp As Double = 0.0             'Conversion value Later
        Dim MyComPort As New MD5130D_ComPort
        Try
            If e.Control Then
                If e.KeyCode = Keys.V Then
                    ' The default paste is suppressed so that only the filtered buffer is written.
                    e.SuppressKeyPress = True
                    If Clipboard.ContainsText Then
                        Dim strData As String = Clipboard.GetText
                        If Len(strData) = 0 Then
                            Exit Sub
                        Else
                            buff = ""
                            Dim cnt As Int64 = 0
                            ' Digits are kept, a minus is kept only as the first character, and
                            ' spaces are skipped. Any period, letter or listed punctuation
                            ' replaces the whole value with "0". For example, "-1 234" becomes
                            ' "-1234", while "12.5" and "5-3" both become "0".
                            For i = 1 To strData.Length
                                Select Case Mid(strData, i, 1)
                                    Case "0" To "9"
                                        buff = buff & Mid(strData, i, 1)
                                    Case "-"
                                        If i = 1 Then
                                            buff = buff & Mid(strData, i, 1)
                                        Else
                                            buff = "0"
                                            Exit For
                                        End If
                                    Case "."
                                        buff = "0"
                                        Exit For
                                    Case " "
                                    Case ""
                                    Case "A" To "Z", "a" To "z"
                                        buff = "0"
                                        Exit For
                                    Case "!" To "/", ":" To "@"
                                        buff = "0"
                                        Exit For
                                    Case "[" To "`", "{" To "}"
                                        buff = "0"
                                        Exit For
                                End Select
                            Next i

                            If MD5130D_VbStrings.Right(buff, 1) = "." Then
                                buff = buff & "0"
                            End If

                            ' The pasted value is written without range checking or formatting;
                            ' CheckMovingPulseValue runs later, on Enter or when the box is
                            ' validated.
                            Txt_ABS_Screen_No1.Text = buff
                            Exit Sub
                        End If
                    End If
                ElseIf (e.KeyCode = Keys.C) Then
                    ' Clipboard.SetText throws on an empty string, so an empty box is not copied.
                    If Txt_ABS_Screen_No1.Text <> "" Then
                        Clipboard.SetText(Txt_ABS_Screen_No1.Text)
                    End If
                End If

            Else
                If (e.KeyCode = Keys.Enter) Then
                    ' Focus leaves the box only if the value passes CheckMovingPulseValue;
                    ' otherwise the box keeps focus. Text that is not a plain integer makes
                    ' Long.Parse throw, and the exception is only logged.
                    If Not CheckMovingPulseValue(Long.Parse(Txt_ABS_Screen_No1.Text)) Then
                        Exit Sub
                    End If
                    Lab_UnitStatus_Screen_No1.Focus()
                ElseIf (e.KeyCode = Keys.Decimal OrElse e.KeyCode = Keys.OemPeriod) Then
                    e.SuppressKeyPress = True
                ElseIf (e.KeyCode = Keys.Subtract OrElse e.KeyCode = Keys.OemMinus) Then
                    ' A minus sign is allowed only when the text contains none yet.
                    If (Txt_ABS_Screen_No1.Text.IndexOf("-") >= 0) Then
                        e.SuppressKeyPress = True
                    End If
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " "c & Me.GetType.Name & "::" & GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' While unit 1 is driving, every keystroke is discarded, so the position cannot be edited
    ''' mid-move. Otherwise CheckKeyPressSignDecimalPoint decides which characters are rejected.
    ''' </summary>
    Private Sub Txt_ABS_Screen_No1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_ABS_Screen_No1.KeyPress
        Dim UnitNo As Integer = 1
        If gUnit(UnitNo).DriveStatus = True Then
            e.Handled = True
            Exit Sub
        End If

        Try
            If (CheckKeyPressSignDecimalPoint(e)) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " "c & Me.GetType.Name & "::" & GetCurrentMethod.Name)
            ' Unlike the other handlers, this one also shows the exception to the user in a
            ' message box.
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & GetCurrentMethod.Name, "MD5130D", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Txt_ABS_Screen_No1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_ABS_Screen_No1.Validated
        If (Txt_ABS_Screen_No1.Text = "") Then
            Exit Sub
        End If
        ' Commas from the "#,0" display are stripped first. Example: "1,234" -> 1234. Empty text
        ' is skipped, and text that is not a whole number is left as it is. If the check fails
        ' the text is left unformatted.
        Dim PulseValue As Long
        If Not Long.TryParse(Txt_ABS_Screen_No1.Text.Replace(",", ""), PulseValue) Then
            Exit Sub
        End If
        If Not CheckMovingPulseValue(PulseValue) Then
            Exit Sub
        End If
        SetTextBoxLostFocus(Txt_ABS_Screen_No1, FormattingConst)
    End Sub

    Private Sub Txt_ABS_Screen_No1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_ABS_Screen_No1.Enter
        ' Counterpart of the lost-focus formatting applied in the Validated handler and in
        ' RDT_DriveStatusDisp_Screen_No1; it prepares the text for editing when the box gains
        ' focus.
        SetTextBoxGotFocus(Txt_ABS_Screen_No1, FormattingConst)
    End Sub

#End Region

End Class
