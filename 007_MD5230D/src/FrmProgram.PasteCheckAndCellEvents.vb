' Handles pasted-command checking, the pop-up input dialogs and the mouse and cell events of the
' program grid DgvProgram. The grid carries an X command in column 1 with its data in column 2,
' and a Y command in column 8 with its data in column 9. CellEnter records the entered cell's
' position in ColInfo, and the two dialog helpers later use it to place their windows. A
' double-click on a data column reads the command beside it and opens FrmProgramSub or
' FrmProgramSSP modally, then writes the result back into the grid and commits the edit. The
' end-edit and validating handlers detach combo-box handlers and fill empty command cells, and
' most of them do nothing while EventCencelFlg is set.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports MD5230D.SharedEnum
Imports GrapeCity.Win.MultiTouch
Imports ButtonEx

Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

#Region "変数定義"
#End Region

#Region "貼り付け時コマンドチェック"
    ''' <summary>
    ''' プログラムデータGrid貼り付CMDチェック
    ''' </summary>
    Private Function PasteDgv_Cmd_Check(ByVal Value As String) As Boolean

        ' The whole test is one Select Case on the exact text, so a pasted command is accepted
        ' only if it equals one of the listed three-letter codes or is empty.
        Try
            PasteDgv_Cmd_Check = False

            Select Case Value
                Case "ABA"
                    PasteDgv_Cmd_Check = True
                Case "ABB"
                    PasteDgv_Cmd_Check = True
                Case "ABS"
                    PasteDgv_Cmd_Check = True
                Case "CNT"
                    PasteDgv_Cmd_Check = True
                Case "END"
                    PasteDgv_Cmd_Check = True
                Case "HOM"
                    PasteDgv_Cmd_Check = True
                Case "HMB"
                    PasteDgv_Cmd_Check = True
                Case "ICA"
                    PasteDgv_Cmd_Check = True
                Case "IJP"
                    PasteDgv_Cmd_Check = True
                Case "INC"
                    PasteDgv_Cmd_Check = True
                Case "ICB"
                    PasteDgv_Cmd_Check = True
                Case "IST"
                    PasteDgv_Cmd_Check = True
                Case "JMP"
                    PasteDgv_Cmd_Check = True
                Case "JSR"
                    PasteDgv_Cmd_Check = True
                Case "NOP"
                    PasteDgv_Cmd_Check = True
                Case "OTP"
                    PasteDgv_Cmd_Check = True
                Case "OUT"
                    PasteDgv_Cmd_Check = True
                Case "PAS"
                    PasteDgv_Cmd_Check = True
                Case "PJP"
                    PasteDgv_Cmd_Check = True
                Case "POS"
                    PasteDgv_Cmd_Check = True
                Case "PST"
                    PasteDgv_Cmd_Check = True
                Case "RED"
                    PasteDgv_Cmd_Check = True
                Case "REP"
                    PasteDgv_Cmd_Check = True
                Case "RET"
                    PasteDgv_Cmd_Check = True
                Case "SPD"
                    PasteDgv_Cmd_Check = True
                Case "SSP"
                    PasteDgv_Cmd_Check = True
                Case "SST"
                    PasteDgv_Cmd_Check = True
                Case "TIM"
                    PasteDgv_Cmd_Check = True
                Case "WTE"
                    PasteDgv_Cmd_Check = True
                Case "WTP"
                    PasteDgv_Cmd_Check = True
                Case "LNI"
                    PasteDgv_Cmd_Check = True
                Case "CEN"
                    PasteDgv_Cmd_Check = True
                Case "CWI"
                    PasteDgv_Cmd_Check = True
                Case "CCW"
                    PasteDgv_Cmd_Check = True
                Case "RNY"
                    PasteDgv_Cmd_Check = True
                Case "WTY"
                    PasteDgv_Cmd_Check = True
                ' An empty command is accepted so that blank rows can be pasted. Under VB string
                ' comparison a Nothing value also lands in this case.
                Case ""
                    PasteDgv_Cmd_Check = True


                ' Any other text, such as "abs" or "ABX", is rejected.
                Case Else
                    PasteDgv_Cmd_Check = False
            End Select

        Catch ex As Exception
            ' The error is logged with the class and method name and then rethrown, so the caller
            ' decides how to report it.
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try

    End Function
#End Region

#Region "【メソッド】条件選択入力フォーム表示"
    ''' <summary>
    ''' 条件選択入力フォーム表示
    ''' </summary>
    Private Sub ShowFrmInputSub(ByVal Axis As String, ByVal Cmd As String, ByVal Row As Integer)
        Dim SelCol As SharedEnum.TargetColString
        Dim ProgramGrid As ProgramGrid

        Try
            ' mProgramSubFixedFlg suppresses exactly one dialog opening: it is cleared here and
            ' the method returns, so the next call opens normally.
            If mProgramSubFixedFlg = True Then
                mProgramSubFixedFlg = False
                Exit Sub
            End If

            ' Only these four commands have a sub-condition dialog, and any other command returns
            ' without touching the grid.
            Select Case Cmd
                Case "OUT", "OTP", "IJP", "PJP"

                Case Else
                    Exit Sub
            End Select

            ' The ProgramGrid helper is used only to map the axis to its command and data column
            ' pair, and it is disposed straight after.
            ProgramGrid = New ProgramGrid
            SelCol = ProgramGrid.GetTargetCol(Axis)
            ProgramGrid.Dispose()

            mFrmProgramSub = New FrmProgramSub(Me)
            ' Places the dialog next to the cell recorded by CellEnter. For example, grid X 10 and
            ' cell X 100 give Left = 516 + 10 + 100 + 50 = 676. Top adds the form's own Y, the
            ' grid's Y and the cell's Y, plus 80.
            mFrmProgramSub.Left = 516 + DgvProgram.Location.X + ColInfo.X + 50
            mFrmProgramSub.Top = MyBase.Location.Y + DgvProgram.Location.Y + ColInfo.Y + 80
            mFrmProgramSub.Axis = Axis
            mFrmProgramSub.Command = Cmd
            ' Value starts from the current data cell, while OldCommand and OldValue keep the
            ' row's state from before the dialog so the dialog can compare against them.
            mFrmProgramSub.Value = DgvProgram(SelCol.Data, Row).Value
            mFrmProgramSub.OldCommand = DgvProgram(SelCol.Cmd, Row).Value
            mFrmProgramSub.OldValue = DgvProgram(SelCol.Data, Row).Value

            ' ShowDialog blocks until the dialog closes, so the lines below read the dialog's
            ' final Value.
            mFrmProgramSub.ShowDialog()

            ' The dialog's Value is written back whatever way the dialog was closed. If it was
            ' left unchanged, the cell simply gets its old value again.
            DgvProgram(SelCol.Data, Row).Value = mFrmProgramSub.Value

            Me.DgvProgram.EndEdit(DataGridViewDataErrorContexts.Commit)

            ' Post-processing uses ColInfo.Row, the row last entered, and not the Row parameter.
            ' The form is disposed only after its Value has been read here.
            PostProcProgramGridDataCol(Axis, ColInfo.Row, mFrmProgramSub.Value)
            mFrmProgramSub.Dispose()

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as ShowFrmInputSub but for SSP. There is no command filter here, and both the
    ''' command and the data cell are written back, so the dialog may change the command itself.
    ''' </summary>
    Private Sub SSP_ShowFrmInputSub(ByVal Axis As String, ByVal Cmd As String, ByVal Row As Integer)
        Dim SelCol As SharedEnum.TargetColString
        Dim ProgramGrid As ProgramGrid

        Try
            If mProgramSubFixedFlg = True Then
                mProgramSubFixedFlg = False
                Exit Sub
            End If

            ProgramGrid = New ProgramGrid
            SelCol = ProgramGrid.GetTargetCol(Axis)
            ProgramGrid.Dispose()

            mFrmProgramSSP = New FrmProgramSSP(Me)
            mFrmProgramSSP.Left = 516 + DgvProgram.Location.X + ColInfo.X + 50
            mFrmProgramSSP.Top = MyBase.Location.Y + DgvProgram.Location.Y + ColInfo.Y + 80
            mFrmProgramSSP.Axis = Axis
            mFrmProgramSSP.SSP_Command = Cmd
            mFrmProgramSSP.SSP_Value = DgvProgram(SelCol.Data, Row).Value

            mFrmProgramSSP.OldSSP_Command = DgvProgram(SelCol.Cmd, Row).Value
            mFrmProgramSSP.OldSSP_Value = DgvProgram(SelCol.Data, Row).Value

            mFrmProgramSSP.ShowDialog()

            ' The command is written before the data so that the row ends with the pair the dialog
            ' returned. The dialog is disposed before the commit because its values have already
            ' been copied.
            DgvProgram(SelCol.Cmd, Row).Value = mFrmProgramSSP.SSP_Command
            DgvProgram(SelCol.Data, Row).Value = mFrmProgramSSP.SSP_Value
            mFrmProgramSSP.Dispose()

            Me.DgvProgram.EndEdit(DataGridViewDataErrorContexts.Commit)

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub
#End Region

#Region "【イベント】マウスイベント"
    ''' <summary>
    ''' Clicking any column other than the command and data columns of either axis, or columns 0 and
    ''' 7, commits the pending edit at once so that the typed value is stored before the new cell
    ''' takes focus.
    ''' </summary>
    Private Sub DgvProgram_CellMouseDown(ByVal sender As Object, _
                                    ByVal e As DataGridViewCellMouseEventArgs _
                                    ) Handles DgvProgram.CellMouseDown
        Select Case e.ColumnIndex
            Case 0, 1, 2, 7, 8, 9
            Case Else
                Me.DgvProgram.EndEdit(DataGridViewDataErrorContexts.Commit)
        End Select
    End Sub
#End Region

#Region "【イベント】ダブルクリック"
    ''' <summary>
    ''' ダブルクリック
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DgvProgram_CellDoubleClick(ByVal sender As Object, _
                                        ByVal e As DataGridViewCellEventArgs _
                                        ) Handles DgvProgram.CellDoubleClick

        Dim cmdX As String
        Dim cmdY As String
        Dim ProgramGrid As ProgramGrid

        ProgramGrid = New ProgramGrid

        Try
            ' Index -1 means a row or column header was double-clicked, and no dialog applies to a
            ' header.
            If e.ColumnIndex = -1 Or e.RowIndex = -1 Then
                Exit Sub
            End If
            ' In Run mode the program must not be edited, so double-clicks are ignored.
            If OperationMode = SharedEnum.ProgramMode.Run Then
                Exit Sub
            End If
            ' The X data column is 2, and its command is read from column 1. For example, "OUT" in
            ' column 1 opens the sub-condition dialog for that row's X data.
            If e.ColumnIndex = 2 Then
                cmdX = DgvProgram(1, e.RowIndex).Value
                Select Case cmdX
                    ' Commands outside these five leave the double-click with no effect.
                    Case "PJP", "IJP", "OUT", "OTP"     'その他は表示しない
                        ShowFrmInputSub("X", cmdX, e.RowIndex)
                        ' The commit is repeated after the helper returns, so that any edit the
                        ' dialog left open is stored too.
                        Me.DgvProgram.EndEdit(DataGridViewDataErrorContexts.Commit)
                    Case "SSP"                          'その他は表示しない
                        SSP_ShowFrmInputSub("X", cmdX, e.RowIndex)
                        Me.DgvProgram.EndEdit(DataGridViewDataErrorContexts.Commit)
                End Select
            ElseIf e.ColumnIndex = 9 Then
                cmdY = DgvProgram(8, e.RowIndex).Value
                Select Case cmdY
                    Case "PJP", "IJP", "OUT", "OTP"     'その他は表示しない
                        ShowFrmInputSub("Y", cmdY, e.RowIndex)
                        Me.DgvProgram.EndEdit(DataGridViewDataErrorContexts.Commit)
                    Case "SSP"                          'その他は表示しない
                        SSP_ShowFrmInputSub("Y", cmdY, e.RowIndex)
                        Me.DgvProgram.EndEdit(DataGridViewDataErrorContexts.Commit)
                End Select
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message + vbNewLine + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ProgramGrid.Dispose()
        End Try

    End Sub
#End Region

#Region "【イベント】セル編集後"
    ''' <summary>
    ''' セル編集確定後の処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DgvProgram_CellEndEdit(ByVal sender As Object, _
                                        ByVal e As DataGridViewCellEventArgs _
                                        ) Handles DgvProgram.CellEndEdit

        Dim e_sender As DataGridView
        Dim ColName As String

        ' While EventCencelFlg is set, the handlers stay attached to the combo box and the shared
        ' field is left as it is.
        If EventCencelFlg = True Then
            Exit Sub
        End If

        Try
            e_sender = CType(sender, DataGridView)   '型変換

            ' The column comes from CurrentCell rather than from e, so the editing cell's column
            ' name selects which handlers to remove.
            ColName = e_sender.CurrentCell.OwningColumn.Name '列名

            Select Case ColName
                ' DataGridView reuses its editing controls, so the handlers attached for this
                ' column must be removed. Otherwise they would also fire when the same combo box
                ' edits another column.
                Case "CmdX"
                    If DataGridViewComboBox IsNot Nothing Then
                        RemoveHandler DataGridViewComboBox.SelectedIndexChanged, _
                            AddressOf DataGridViewComboBoxCmdX_SelectedIndexChanged
                        RemoveHandler DataGridViewComboBox.TextChanged, _
                            AddressOf DataGridViewComboBoxCmdX_TextChanged
                        ' Clearing the field marks that no combo box currently has these handlers
                        ' attached. The IsNot Nothing checks keep a second end-edit from failing.
                        DataGridViewComboBox = Nothing
                    End If
                Case "SpeedX"
                    If DataGridViewComboBox IsNot Nothing Then
                        RemoveHandler DataGridViewComboBox.SelectedIndexChanged, _
                            AddressOf DataGridViewComboBoxSpeedX_SelectedIndexChanged
                        DataGridViewComboBox = Nothing
                    End If
                Case "TimerX"
                    If DataGridViewComboBox IsNot Nothing Then
                        RemoveHandler DataGridViewComboBox.SelectedIndexChanged, _
                            AddressOf DataGridViewComboBoxTimerX_SelectedIndexChanged
                        DataGridViewComboBox = Nothing
                    End If
                Case "CmdY"
                    If DataGridViewComboBox IsNot Nothing Then
                        RemoveHandler DataGridViewComboBox.SelectedIndexChanged, _
                            AddressOf DataGridViewComboBoxCmdY_SelectedIndexChanged
                        RemoveHandler DataGridViewComboBox.TextChanged, _
                            AddressOf DataGridViewComboBoxCmdY_TextChanged
                        DataGridViewComboBox = Nothing
                    End If
                Case "SpeedY"
                    If DataGridViewComboBox IsNot Nothing Then
                        RemoveHandler DataGridViewComboBox.SelectedIndexChanged, _
                            AddressOf DataGridViewComboBoxSpeedY_SelectedIndexChanged
                        DataGridViewComboBox = Nothing
                    End If
                Case "TimerY"
                    If DataGridViewComboBox IsNot Nothing Then
                        RemoveHandler DataGridViewComboBox.SelectedIndexChanged, _
                            AddressOf DataGridViewComboBoxTimerY_SelectedIndexChanged
                        DataGridViewComboBox = Nothing
                    End If
            End Select
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message + vbNewLine + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
#End Region

#Region "【イベント】セル入力"
    ''' <summary>
    ''' セル入力前の処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DgvProgram_CellEnter(ByVal sender As Object, _
                                        ByVal e As DataGridViewCellEventArgs _
                                        ) Handles DgvProgram.CellEnter

        Dim Rec As System.Drawing.Rectangle
        Dim CellData As String

        ' While EventCencelFlg is set, ColInfo keeps the last recorded cell and the highlights are
        ' not updated.
        If EventCencelFlg = True Then
            Exit Sub
        End If

        Try
            ' With False, the rectangle covers the whole cell. For a cell that is not displayed it
            ' is empty, so X and Y become 0.
            Rec = DgvProgram.GetCellDisplayRectangle(e.ColumnIndex, _
                                          e.RowIndex, False)

            CellData = DgvProgram(e.ColumnIndex, e.RowIndex).Value        'データ取得

            ' ColInfo keeps the last entered cell. The dialog helpers read it for both placement
            ' and row, so it must be set before any double-click opens a dialog.
            ColInfo.Col = e.ColumnIndex                      '列
            ColInfo.Row = e.RowIndex                         '行
            ColInfo.X = Rec.Location.X                    'X
            ColInfo.Y = Rec.Location.Y                    'Y

            ' Each of the four highlights gets the parsed cell value only when its own column is
            ' entered and the cell is not empty, and 0 otherwise. Entering column 3 with "5" calls
            ' ShowDriveSpeedXHilight(5), and the other three highlights get 0.
            If (e.ColumnIndex = 3) And (CellData <> "") Then
                ' A non-numeric value makes Integer.Parse throw, and the catch below reports it in
                ' a message box.
                ShowDriveSpeedXHilight(Integer.Parse(CellData))
            Else
                ShowDriveSpeedXHilight(0)
            End If

            If (e.ColumnIndex = 4) And (CellData <> "") Then
                ShowPostTimerXHilight(Integer.Parse(CellData))
            Else
                ShowPostTimerXHilight(0)
            End If

            ' Columns 10 and 11 are the Y-side counterparts of columns 3 and 4.
            If (e.ColumnIndex = 10) And (CellData <> "") Then
                ShowDriveSpeedYHilight(Integer.Parse(CellData))
            Else
                ShowDriveSpeedYHilight(0)
            End If

            If (e.ColumnIndex = 11) And (CellData <> "") Then
                ShowPostTimerYHilight(Integer.Parse(CellData))
            Else
                ShowPostTimerYHilight(0)
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message + vbNewLine + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
#End Region

#Region "【イベント】セル値入力後"
    ''' <summary>
    ''' セル入力後の処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DgvProgram_CellValidating(ByVal sender As Object, _
                                          ByVal e As DataGridViewCellValidatingEventArgs _
                                          ) Handles DgvProgram.CellValidating

        Dim ctlDgv As DataGridView = CType(sender, DataGridView)
        Dim Row As Integer

        If EventCencelFlg = True Then
            Exit Sub
        End If

        Try
            Row = DgvProgram.CurrentCell.RowIndex

            ' For the command columns 1 and 8, an empty stored value is replaced by the text
            ' currently in the editor. This lets a command typed or chosen in the combo box reach
            ' the cell value during validation.
            If e.ColumnIndex = 1 Then
                If DgvProgram(e.ColumnIndex, e.RowIndex).Value = "" Then
                    DgvProgram(e.ColumnIndex, e.RowIndex).Value = ctlDgv.CurrentCell.EditedFormattedValue
                End If
            ElseIf e.ColumnIndex = 8 Then
                If DgvProgram(e.ColumnIndex, e.RowIndex).Value = "" Then
                    DgvProgram(e.ColumnIndex, e.RowIndex).Value = ctlDgv.CurrentCell.EditedFormattedValue
                End If
            End If

        Catch ex As Exception
            ' Errors are reported but validation is not cancelled, so the user can still leave the
            ' cell.
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message + vbNewLine + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

End Class
