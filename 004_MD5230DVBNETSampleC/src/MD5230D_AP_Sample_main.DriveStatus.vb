' These handlers turn raw reply and event strings from a two-axis (X/Y) drive unit into updates on
' the main form. Each command handler reads an axis letter and a trailing two-character result
' code. "00" counts as success, and any other code is passed to the per-axis error routines, which
' look the text up in gCMDRespTbl. The RDT reply goes to RDT_DriveStatusDispX/Y, which show which
' drive mode is lit and its pulse value. RIN decodes hard-limit input bits from hex fields, and
' EEV forwards event codes. Shared state is read from gUnit(1), gSLMT_Flag/gSLMT_FlagY and
' gCMDRespTbl. Each handler catches its own exceptions and writes them to the console, so a
' malformed string can leave the form partly updated.
Option Strict Off
Option Explicit On

Imports System.Text
Partial Public Class MD5230D_AP_Sample_main
    Inherits System.Windows.Forms.Form

#Region "コマンド実行応答処理"

#Region "RDTコマンド"
    ''' <summary>
    ''' Splits an RDT reply into a command type and a pulse string, then hands them to the X and/or
    ''' Y display routine.
    ''' </summary>
    Private Sub RDT_DriveStatus(ByVal Data As String)

        Try

            ' IndexOf looks through the whole string, not only the axis position, so an "X"
            ' anywhere in the reply selects the X path. A reply containing both letters runs both
            ' branches with the same CmdType and Puls.
            Dim index As Integer = Data.IndexOf("X", 0)
            If index <> -1 Then
                ' CmdType is the two characters at zero-based offsets 6 and 7, and Puls is
                ' everything from offset 9 to the end. For example, a 16-character reply yields a
                ' 7-character Puls. A reply shorter than 8 characters throws here, and the Catch
                ' below only logs it.
                Dim CmdType As String = Data.Substring(6, 2)
                Dim Puls As String = Data.Substring(9)

                RDT_DriveStatusDispX(CmdType, Puls)
            End If

            Dim index2 As Integer = Data.IndexOf("Y", 0)
            If index2 <> -1 Then
                ' Uses the same offsets as the X branch, so the Y display gets exactly the same
                ' substrings.
                Dim CmdType As String = Data.Substring(6, 2)
                Dim Puls As String = Data.Substring(9)

                RDT_DriveStatusDispY(CmdType, Puls)
            End If

        Catch ex As Exception
            ' 例外が発生した時の処理
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' Lights one of the four X-axis mode indicators (ABS, INC, CNT, HOM) and grays the other
    ''' three. Each Gray/Red label pair is always set opposite, so only one of the two is visible.
    ''' For a known command type, nothing changes unless gUnit(1).DriveStatus is True. An
    ''' unrecognised type grays everything regardless of that flag.
    ''' </summary>
    Private Sub RDT_DriveStatusDispX(ByVal CmdType As String, ByVal Puls As String)

        ' The unit index is fixed at 1, so only gUnit(1) is consulted.
        Dim UnitNo As Integer = 1


        Try

            Select Case CmdType

                ' ABS and ABA produce the same display: the pulse value goes into the ABS box and
                ' the INC box is emptied, so at most one position box shows a value.
                Case CmdTypeABS
                    If gUnit(UnitNo).DriveStatus = True Then
                        Lbl_ABS_DriveGrayX.Visible = False
                        Lbl_ABS_DriveRedX.Visible = True
                        Txt_ABS_X.Text = Puls
                        ' Called after the new text is assigned, so it works on the pulse value
                        ' just written rather than the previous contents.
                        SetTextBoxLostFocus(Txt_ABS_X, FormattingConst)
                        Lbl_INC_DriveGrayX.Visible = True
                        Lbl_INC_DriveRedX.Visible = False
                        Txt_INC_X.Text = vbNullString
                        Lbl_CNT_DriveGrayX.Visible = True
                        Lbl_CNT_DriveRedX.Visible = False
                        Lbl_HOM_DriveGrayX.Visible = True
                        Lbl_HOM_DriveRedX.Visible = False
                    End If

                ' INC and ICA share the same display: the value lands in the INC box and the ABS
                ' box is cleared.
                Case CmdTypeINC
                    If gUnit(UnitNo).DriveStatus = True Then
                        Lbl_ABS_DriveGrayX.Visible = True
                        Lbl_ABS_DriveRedX.Visible = False
                        Txt_ABS_X.Text = vbNullString
                        Lbl_INC_DriveGrayX.Visible = False
                        Lbl_INC_DriveRedX.Visible = True
                        Txt_INC_X.Text = Puls
                        SetTextBoxLostFocus(Txt_INC_X, FormattingConst)
                        Lbl_CNT_DriveGrayX.Visible = True
                        Lbl_CNT_DriveRedX.Visible = False
                        Lbl_HOM_DriveGrayX.Visible = True
                        Lbl_HOM_DriveRedX.Visible = False
                    End If

                Case CmdTypeABA
                    If gUnit(UnitNo).DriveStatus = True Then
                        Lbl_ABS_DriveGrayX.Visible = False
                        Lbl_ABS_DriveRedX.Visible = True
                        Txt_ABS_X.Text = Puls
                        SetTextBoxLostFocus(Txt_ABS_X, FormattingConst)
                        Lbl_INC_DriveGrayX.Visible = True
                        Lbl_INC_DriveRedX.Visible = False
                        Txt_INC_X.Text = vbNullString
                        Lbl_CNT_DriveGrayX.Visible = True
                        Lbl_CNT_DriveRedX.Visible = False
                        Lbl_HOM_DriveGrayX.Visible = True
                        Lbl_HOM_DriveRedX.Visible = False
                    End If

                Case CmdTypeICA
                    If gUnit(UnitNo).DriveStatus = True Then
                        Lbl_ABS_DriveGrayX.Visible = True
                        Lbl_ABS_DriveRedX.Visible = False
                        Txt_ABS_X.Text = vbNullString
                        Lbl_INC_DriveGrayX.Visible = False
                        Lbl_INC_DriveRedX.Visible = True
                        Txt_INC_X.Text = Puls
                        SetTextBoxLostFocus(Txt_INC_X, FormattingConst)
                        Lbl_CNT_DriveGrayX.Visible = True
                        Lbl_CNT_DriveRedX.Visible = False
                        Lbl_HOM_DriveGrayX.Visible = True
                        Lbl_HOM_DriveRedX.Visible = False
                    End If

                ' CNT and HOM show no pulse value; both position boxes are cleared, and only the
                ' matching indicator turns red.
                Case CmdTypeCNT
                    If gUnit(UnitNo).DriveStatus = True Then
                        Lbl_ABS_DriveGrayX.Visible = True
                        Lbl_ABS_DriveRedX.Visible = False
                        Txt_ABS_X.Text = vbNullString
                        Lbl_INC_DriveGrayX.Visible = True
                        Lbl_INC_DriveRedX.Visible = False
                        Txt_INC_X.Text = vbNullString
                        Lbl_CNT_DriveGrayX.Visible = False
                        Lbl_CNT_DriveRedX.Visible = True
                        Lbl_HOM_DriveGrayX.Visible = True
                        Lbl_HOM_DriveRedX.Visible = False
                    End If

                Case CmdTypeHOM
                    If gUnit(UnitNo).DriveStatus = True Then
                        Lbl_ABS_DriveGrayX.Visible = True
                        Lbl_ABS_DriveRedX.Visible = False
                        Txt_ABS_X.Text = vbNullString
                        Lbl_INC_DriveGrayX.Visible = True
                        Lbl_INC_DriveRedX.Visible = False
                        Txt_INC_X.Text = vbNullString
                        Lbl_CNT_DriveGrayX.Visible = True
                        Lbl_CNT_DriveRedX.Visible = False
                        Lbl_HOM_DriveGrayX.Visible = False
                        Lbl_HOM_DriveRedX.Visible = True
                    End If

                ' Unlike the other cases, this does not check DriveStatus and leaves both text
                ' boxes untouched; only the indicators are reset to gray.
                Case Else
                    Lbl_ABS_DriveGrayX.Visible = True
                    Lbl_ABS_DriveRedX.Visible = False
                    Lbl_INC_DriveGrayX.Visible = True
                    Lbl_INC_DriveRedX.Visible = False
                    Lbl_CNT_DriveGrayX.Visible = True
                    Lbl_CNT_DriveRedX.Visible = False
                    Lbl_HOM_DriveGrayX.Visible = True
                    Lbl_HOM_DriveRedX.Visible = False
            End Select

        Catch ex As Exception
            ' 例外が発生した時の処理
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    ''' <summary>
    ''' Mirror of the X routine for the Y-axis controls. It is gated on gUnit(1).DriveStatusY
    ''' instead of DriveStatus, so the two axes are enabled independently.
    ''' </summary>
    Private Sub RDT_DriveStatusDispY(ByVal CmdType As String, ByVal Puls As String)

        Dim UnitNo As Integer = 1

        Try

            Select Case CmdType
                Case CmdTypeABS
                    ' When DriveStatusY is False, a recognised command type leaves every Y
                    ' indicator and text box as it was.
                    If gUnit(UnitNo).DriveStatusY = True Then
                        Lbl_ABS_DriveGrayY.Visible = False
                        Lbl_ABS_DriveRedY.Visible = True
                        Txt_ABS_Y.Text = Puls
                        SetTextBoxLostFocus(Txt_ABS_Y, FormattingConst)
                        Lbl_INC_DriveGrayY.Visible = True
                        Lbl_INC_DriveRedY.Visible = False
                        Txt_INC_Y.Text = vbNullString
                        Lbl_CNT_DriveGrayY.Visible = True
                        Lbl_CNT_DriveRedY.Visible = False
                        Lbl_HOM_DriveGrayY.Visible = True
                        Lbl_HOM_DriveRedY.Visible = False
                    End If

                Case CmdTypeINC
                    If gUnit(UnitNo).DriveStatusY = True Then
                        Lbl_ABS_DriveGrayY.Visible = True
                        Lbl_ABS_DriveRedY.Visible = False
                        Txt_ABS_Y.Text = vbNullString
                        Lbl_INC_DriveGrayY.Visible = False
                        Lbl_INC_DriveRedY.Visible = True
                        Txt_INC_Y.Text = Puls
                        SetTextBoxLostFocus(Txt_INC_Y, FormattingConst)
                        Lbl_CNT_DriveGrayY.Visible = True
                        Lbl_CNT_DriveRedY.Visible = False
                        Lbl_HOM_DriveGrayY.Visible = True
                        Lbl_HOM_DriveRedY.Visible = False
                    End If

                Case CmdTypeABA
                    If gUnit(UnitNo).DriveStatusY = True Then
                        Lbl_ABS_DriveGrayY.Visible = False
                        Lbl_ABS_DriveRedY.Visible = True
                        Txt_ABS_Y.Text = Puls
                        SetTextBoxLostFocus(Txt_ABS_Y, FormattingConst)
                        Lbl_INC_DriveGrayY.Visible = True
                        Lbl_INC_DriveRedY.Visible = False
                        Txt_INC_Y.Text = vbNullString
                        Lbl_CNT_DriveGrayY.Visible = True
                        Lbl_CNT_DriveRedY.Visible = False
                        Lbl_HOM_DriveGrayY.Visible = True
                        Lbl_HOM_DriveRedY.Visible = False
                    End If

                Case CmdTypeICA
                    If gUnit(UnitNo).DriveStatusY = True Then
                        Lbl_ABS_DriveGrayY.Visible = True
                        Lbl_ABS_DriveRedY.Visible = False
                        Txt_ABS_Y.Text = vbNullString
                        Lbl_INC_DriveGrayY.Visible = False
                        Lbl_INC_DriveRedY.Visible = True
                        Txt_INC_Y.Text = Puls
                        SetTextBoxLostFocus(Txt_INC_Y, FormattingConst)

                        Lbl_CNT_DriveGrayY.Visible = True
                        Lbl_CNT_DriveRedY.Visible = False
                        Lbl_HOM_DriveGrayY.Visible = True
                        Lbl_HOM_DriveRedY.Visible = False
                    End If

                Case CmdTypeCNT
                    If gUnit(UnitNo).DriveStatusY = True Then
                        Lbl_ABS_DriveGrayY.Visible = True
                        Lbl_ABS_DriveRedY.Visible = False
                        Txt_ABS_Y.Text = vbNullString
                        Lbl_INC_DriveGrayY.Visible = True
                        Lbl_INC_DriveRedY.Visible = False
                        Txt_INC_Y.Text = vbNullString
                        Lbl_CNT_DriveGrayY.Visible = False
                        Lbl_CNT_DriveRedY.Visible = True
                        Lbl_HOM_DriveGrayY.Visible = True
                        Lbl_HOM_DriveRedY.Visible = False
                    End If

                Case CmdTypeHOM
                    If gUnit(UnitNo).DriveStatusY = True Then
                        Lbl_ABS_DriveGrayY.Visible = True
                        Lbl_ABS_DriveRedY.Visible = False
                        Txt_ABS_Y.Text = vbNullString
                        Lbl_INC_DriveGrayY.Visible = True
                        Lbl_INC_DriveRedY.Visible = False
                        Txt_INC_Y.Text = vbNullString
                        Lbl_CNT_DriveGrayY.Visible = True
                        Lbl_CNT_DriveRedY.Visible = False
                        Lbl_HOM_DriveGrayY.Visible = False
                        Lbl_HOM_DriveRedY.Visible = True
                    End If

                ' Resets all Y indicators to gray for any unrecognised type, without consulting
                ' DriveStatusY or clearing the Y text boxes.
                Case Else
                    Lbl_ABS_DriveGrayY.Visible = True
                    Lbl_ABS_DriveRedY.Visible = False
                    Lbl_INC_DriveGrayY.Visible = True
                    Lbl_INC_DriveRedY.Visible = False
                    Lbl_CNT_DriveGrayY.Visible = True
                    Lbl_CNT_DriveRedY.Visible = False
                    Lbl_HOM_DriveGrayY.Visible = True
                    Lbl_HOM_DriveRedY.Visible = False
            End Select


        Catch ex As Exception

            '' 例外が発生した時の処理
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try


    End Sub
#End Region

#Region "ABSコマンド"
    ''' <summary>
    ''' Handles the ABS command reply by re-enabling the ABS text box for the axis named in the
    ''' reply.
    ''' </summary>
    Private Sub ABS_DriveStatus(ByVal Data As String)

        Try

            ' The axis letter is taken by Mid at position 5. If it is neither "X" nor "Y", the
            ' reply is ignored.
            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                ' The result code is the last two characters of the reply, whatever its length.
                Dim ErrCode As String = MD5130D_VbStrings.Right(Data, 2)

                If ErrCode = "00" Then
                    Txt_ABS_X.Enabled = True
                Else
                    ' The box is re-enabled on failure as well as success, so the user can enter a
                    ' new value after an error; only the failure path also shows the message.
                    Txt_ABS_X.Enabled = True
                    CMD_DriveStatusX_ErrorMSG(ErrCode)
                End If
            ElseIf MD5130D_VbStrings.Mid(Data, 5, 1) = "Y" Then
                Dim ErrCode As String = MD5130D_VbStrings.Right(Data, 2)

                If ErrCode = "00" Then
                    Txt_ABS_Y.Enabled = True
                Else
                    Txt_ABS_Y.Enabled = True
                    CMD_DriveStatusY_ErrorMSG(ErrCode)
                End If
            End If

        Catch ex As Exception

            '' 例外が発生した時の処理
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try


    End Sub
#End Region

#Region "INCコマンド"
    ''' <summary>
    ''' Handles the INC command reply with the same logic as ABS, but for the INC text boxes.
    ''' </summary>
    Private Sub INC_DriveStatus(ByVal Data As String)

        Try

            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                Dim ErrCode As String = MD5130D_VbStrings.Right(Data, 2)

                If ErrCode = "00" Then
                    Txt_INC_X.Enabled = True
                Else
                    ' As in ABS, the text box is enabled on both outcomes; a non-"00" code
                    ' additionally goes to the error display.
                    Txt_INC_X.Enabled = True
                    CMD_DriveStatusX_ErrorMSG(ErrCode)
                End If
            ElseIf MD5130D_VbStrings.Mid(Data, 5, 1) = "Y" Then
                Dim ErrCode As String = MD5130D_VbStrings.Right(Data, 2)

                If ErrCode = "00" Then
                    Txt_INC_Y.Enabled = True
                Else
                    Txt_INC_Y.Enabled = True
                    CMD_DriveStatusY_ErrorMSG(ErrCode)
                End If
            End If

        Catch ex As Exception

            '' 例外が発生した時の処理
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try


    End Sub
#End Region

#Region "SSTコマンド"
    ''' <summary>
    ''' Handles the SST command reply. On success it re-enables both the ABS and INC boxes for the
    ''' axis.
    ''' </summary>
    Private Sub SST_DriveStatus(ByVal Data As String)

        Try

            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                Dim ErrCode As String = MD5130D_VbStrings.Right(Data, 2)

                If ErrCode = "00" Then
                    Txt_ABS_X.Enabled = True
                    Txt_INC_X.Enabled = True
                Else
                    ' On failure only the error text is shown. The ABS and INC boxes keep whatever
                    ' enabled state they had, unlike the ABS and INC handlers.
                    CMD_DriveStatusX_ErrorMSG(ErrCode)
                End If
            ElseIf MD5130D_VbStrings.Mid(Data, 5, 1) = "Y" Then
                Dim ErrCode As String = MD5130D_VbStrings.Right(Data, 2)

                If ErrCode = "00" Then
                    Txt_ABS_Y.Enabled = True
                    Txt_INC_Y.Enabled = True
                Else
                    CMD_DriveStatusY_ErrorMSG(ErrCode)
                End If
            End If

        Catch ex As Exception

            '' 例外が発生した時の処理
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try


    End Sub
#End Region

#Region "CNTコマンド"
    ''' <summary>
    ''' Handles the CNT command reply. Only a failing code does any work here.
    ''' </summary>
    Private Sub CNT_DriveStatus(ByVal Data As String)

        Try

            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                Dim ErrCode As String = MD5130D_VbStrings.Right(Data, 2)

                If (ErrCode = "00") Then
                    ''エラーコード00の場合は正常終了または中断。(Endイベント受信時に処理する)
                    Exit Sub
                Else
                    ' Both direction start buttons are re-enabled only on error. On "00" they stay
                    ' as they are until the end event is processed elsewhere.
                    Me.Btn_Start_CNTp_X.Enabled = True
                    Me.Btn_Start_CNTm_X.Enabled = True
                    CMD_DriveStatusX_ErrorMSG(ErrCode)
                End If
            ElseIf MD5130D_VbStrings.Mid(Data, 5, 1) = "Y" Then
                Dim ErrCode As String = MD5130D_VbStrings.Right(Data, 2)

                If (ErrCode = "00") Then
                    ''エラーコード00の場合は正常終了または中断。(Endイベント受信時に処理する)
                    Exit Sub
                Else
                    Me.Btn_Start_CNTp_Y.Enabled = True
                    Me.Btn_Start_CNTm_Y.Enabled = True
                    CMD_DriveStatusY_ErrorMSG(ErrCode)
                End If
            End If

        Catch ex As Exception

            '' 例外が発生した時の処理
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try


    End Sub
#End Region

#Region "HOMコマンド"
    ''' <summary>
    ''' Handles the HOM command reply. A "00" code does nothing, and any other code is shown as an
    ''' error for the named axis.
    ''' </summary>
    Private Sub HOM_DriveStatus(ByVal Data As String)

        Try

            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                Dim ErrCode As String = MD5130D_VbStrings.Right(Data, 2)

                If ErrCode = "00" Then
                    Exit Sub
                Else
                    CMD_DriveStatusX_ErrorMSG(ErrCode)
                End If
            ElseIf MD5130D_VbStrings.Mid(Data, 5, 1) = "Y" Then
                Dim ErrCode As String = MD5130D_VbStrings.Right(Data, 2)

                If ErrCode = "00" Then
                    Exit Sub
                Else
                    CMD_DriveStatusY_ErrorMSG(ErrCode)
                End If
            End If

        Catch ex As Exception

            '' 例外が発生した時の処理
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try


    End Sub
#End Region

#Region "RSTコマンド"
    ''' <summary>
    ''' Handles the RST reply. This reply carries no axis letter check; the code is read from the
    ''' end of the string.
    ''' </summary>
    Private Sub RST_DriveStatus(ByVal Data As String)

        Try

            Dim ErrCode As String = MD5130D_VbStrings.Right(Data, 2)
            ' STAT = "IODR 91 00" の末尾のエラーコードを見る。

            If ErrCode = "00" Then
                Exit Sub
            Else
                ' A failing reset is reported to both the X and Y error routines, since the reply
                ' is not tied to one axis.
                CMD_DriveStatusX_ErrorMSG(ErrCode)
                CMD_DriveStatusY_ErrorMSG(ErrCode)
            End If


        Catch ex As Exception

            '' 例外が発生した時の処理
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try


    End Sub
#End Region

#Region "SAPコマンド"

    ''' <summary>
    ''' Handles the SAP reply. It only reports errors; "00" leaves the form unchanged.
    ''' </summary>
    Private Sub SAP_DriveStatus(ByVal Data As String)

        Try

            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                Dim ErrCode As String = MD5130D_VbStrings.Right(Data, 2)

                If ErrCode = "00" Then
                    Exit Sub
                Else
                    CMD_DriveStatusX_ErrorMSG(ErrCode)

                End If
            ElseIf MD5130D_VbStrings.Mid(Data, 5, 1) = "Y" Then
                Dim ErrCode As String = MD5130D_VbStrings.Right(Data, 2)

                If ErrCode = "00" Then
                    Exit Sub
                Else
                    CMD_DriveStatusY_ErrorMSG(ErrCode)

                End If
            End If

        Catch ex As Exception

            '' 例外が発生した時の処理
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try
    End Sub
#End Region

#Region "SPDコマンド"
    ''' <summary>
    ''' Handles the SPD reply and ends the speed-editing state for the named axis.
    ''' </summary>
    Private Sub SPD_DriveStatus(ByVal Data As String)
        Dim ErrCode As String
        Dim UnitNo As Integer = 1

        Try

            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then
                ErrCode = MD5130D_VbStrings.Right(Data, 2)

                If (ErrCode = "00") Then
                    ' The edit flag is cleared on both outcomes, so a rejected speed change still
                    ' leaves editing mode. On error, the flag is cleared before the message is
                    ' shown.
                    gUnit(UnitNo).SpeedEditFlag = False
                    Exit Sub
                Else
                    gUnit(UnitNo).SpeedEditFlag = False
                    CMD_DriveStatusX_ErrorMSG(ErrCode)

                End If
            ElseIf MD5130D_VbStrings.Mid(Data, 5, 1) = "Y" Then
                ErrCode = MD5130D_VbStrings.Right(Data, 2)

                If (ErrCode = "00") Then
                    ' The Y axis uses its own flag, SpeedEditFlagY, on gUnit(1), independent of
                    ' the X flag.
                    gUnit(UnitNo).SpeedEditFlagY = False
                    Exit Sub
                Else
                    gUnit(UnitNo).SpeedEditFlagY = False
                    CMD_DriveStatusY_ErrorMSG(ErrCode)

                End If
            End If

        Catch ex As Exception

            '' 例外が発生した時の処理
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try

    End Sub
#End Region

#Region "HOF/HONコマンド"
    ''' <summary>
    ''' Handles the HOF and HON replies alike. Only non-"00" codes produce output, through the
    ''' per-axis error display.
    ''' </summary>
    Private Sub HOF_HON_DriveStatus(ByVal Data As String)

        Try

            If MD5130D_VbStrings.Mid(Data, 5, 1) = "X" Then

                Dim ErrCode As String = MD5130D_VbStrings.Right(Data, 2)

                If (ErrCode = "00") Then
                    Exit Sub
                Else
                    CMD_DriveStatusX_ErrorMSG(ErrCode)

                End If
            ElseIf MD5130D_VbStrings.Mid(Data, 5, 1) = "Y" Then

                Dim ErrCode As String = MD5130D_VbStrings.Right(Data, 2)

                If (ErrCode = "00") Then
                    Exit Sub
                Else
                    CMD_DriveStatusY_ErrorMSG(ErrCode)

                End If
            End If

        Catch ex As Exception

            '' 例外が発生した時の処理
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try

    End Sub
#End Region


#End Region


#Region "非同期イベント処理"

#Region "RINコマンド(12.1)"

    ''' <summary>
    ''' Decodes the RIN input-signal reply into the four hard-limit indicators. It uses one
    ''' 4-hex-digit field for X (offset 14) and one for Y (offset 19).
    ''' </summary>
    Private Sub RIN_InSignalStatus_Screen_No1(ByVal Data As String)

        Dim Src As String
        Dim DriveInsignalStatus As String

        Try


            ''X軸
            DriveInsignalStatus = Long.Parse(System.Convert.ToString(System.Convert.ToInt32(Data.Substring(14, 4), 16), 2)).ToString("0000000000000000")

            '(-)方向ハードリミット
            Src = DriveInsignalStatus.Substring(InSignalPos.Lmtm, 1)
            ' A 0 bit turns the indicator red. Any other value turns it gray unless gSLMT_Flag is
            ' set, in which case both labels keep their current state.
            Select Case Integer.Parse(Src)
                Case 0 ''Hレベル
                    Lbl_HLMTM_DriveXGray.Visible = False
                    Lbl_HLMTM_DriveXRed.Visible = True
                Case Else
                    ' Exit Select skips the gray reset, so while gSLMT_Flag is True a red
                    ' indicator stays red even after the bit returns to 1.
                    If gSLMT_Flag = True Then Exit Select
                    Lbl_HLMTM_DriveXGray.Visible = True
                    Lbl_HLMTM_DriveXRed.Visible = False
            End Select

            '(+)方向ハードリミット
            Src = DriveInsignalStatus.Substring(InSignalPos.Lmtp, 1)
            Select Case Integer.Parse(Src)
                Case 0 ''Hレベル
                    Lbl_HLMTP_DriveXGray.Visible = False
                    Lbl_HLMTP_DriveXRed.Visible = True
                Case Else
                    If gSLMT_Flag = True Then Exit Select
                    Lbl_HLMTP_DriveXGray.Visible = True
                    Lbl_HLMTP_DriveXRed.Visible = False
            End Select

            ''Y軸
            DriveInsignalStatus = Long.Parse(System.Convert.ToString(System.Convert.ToInt32(Data.Substring(19, 4), 16), 2)).ToString("0000000000000000")

            '(-)方向ハードリミット
            Src = DriveInsignalStatus.Substring(InSignalPos.Lmtm, 1)
            Select Case Integer.Parse(Src)
                Case 0 ''Hレベル
                    Lbl_HLMTM_DriveYGray.Visible = False
                    Lbl_HLMTM_DriveYRed.Visible = True
                Case Else
                    ' The Y indicators are held by gSLMT_FlagY, independently of the X flag.
                    If gSLMT_FlagY = True Then Exit Select
                    Lbl_HLMTM_DriveYGray.Visible = True
                    Lbl_HLMTM_DriveYRed.Visible = False
            End Select

            '(+)方向ハードリミット
            Src = DriveInsignalStatus.Substring(InSignalPos.Lmtp, 1)
            Select Case Integer.Parse(Src)
                Case 0 ''Hレベル
                    Lbl_HLMTP_DriveYGray.Visible = False
                    Lbl_HLMTP_DriveYRed.Visible = True
                Case Else
                    If gSLMT_FlagY = True Then Exit Select
                    Lbl_HLMTP_DriveYGray.Visible = True
                    Lbl_HLMTP_DriveYRed.Visible = False
            End Select

        Catch ex As Exception
            ' 例外が発生した時の処理
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try


    End Sub
#End Region

#Region "EEVイベント処理"
    ''' <summary>
    ''' EEVイベント処理定義(Screen_No1)
    ''' </summary>
    ''' <param name="Data">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub EEV_DriveStatus_Screen_No1(ByVal Data As String)
        ' Forwards an EEV event code to the per-axis event display. As in RDT, an "X" or "Y"
        ' anywhere in the string selects the axis, and both can fire for one event.
        Try

            Dim index As Integer = Data.IndexOf("X", 0)
            ''X軸
            If index <> -1 Then
                ' The event code is the two characters at zero-based offsets 7 and 8. The Y branch
                ' reads the same position.
                Dim EEV_Code As String = Data.Substring(7, 2)
                CMD_DriveStatusX_EventMSG(EEV_Code)
            End If

            Dim index2 As Integer = Data.IndexOf("Y", 0)
            ''Y軸
            If index2 <> -1 Then
                Dim EEV_Code As String = Data.Substring(7, 2)
                CMD_DriveStatusY_EventMSG(EEV_Code)
            End If

        Catch ex As Exception

            '' 例外が発生した時の処理
            Console.WriteLine(ex.Message + " " + Me.GetType.Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try


    End Sub

#End Region

#End Region

#Region "エラーＭＳＧ"
    ''' <summary>
    ''' コマンド実行エラー表示処理(X軸)
    ''' </summary>
    ''' <param name="RepData">応答データ</param>
    ''' <remarks></remarks>
    Private Sub CMD_DriveStatusX_ErrorMSG(ByVal RepData As String)

        ' Looks up an error code in gCMDRespTbl and shows its message in the X-axis status label.
        ' The table must end with an entry whose RspNo is "FF"; the scan stops there, so "FF"
        ' itself is never displayed.
        Dim Index As Integer = 0

        Do Until gCMDRespTbl(Index).RspNo = "FF"
            ' The first matching entry wins, so any later entry with a duplicate code is never
            ' used. If nothing matches before the "FF" entry, the label keeps its previous text.
            If gCMDRespTbl(Index).RspNo = RepData Then
                ''ユニットステータスエリアに表示する
                Lab_UnitStatus_X.Text = gCMDRespTbl(Index).ErrMsg
                Exit Sub
            End If
            Index = Index + 1
        Loop

    End Sub
#End Region

End Class
