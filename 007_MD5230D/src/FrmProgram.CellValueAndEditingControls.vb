' Handles editing in the program grid DgvProgram, from the moment an editing control appears to
' the moment the value is committed. DgvProgram_EditingControlShowing records the cell's starting
' value and attaches per-column handlers to the combo or text box editor.
' DgvProgram_CellValueChanged then post-processes the committed value by column name, marks the
' program as edited and records undo. Command combos open a modal sub dialog for PJP, IJP, OUT,
' OTP or SSP and write its result back into the command and data cells. The shared flag
' EventCencelFlg is raised around the handlers' own cell writes so those writes are not processed
' again as user edits.
Imports MD5230D.Consts
Imports GrapeCity.Win.MultiTouch

Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form
#Region "Variable"
    ' The value of the cell being edited when its editing control was shown.
    Private mEditStartValue As String
#End Region
#Region "Event Define"
    ''' <summary>
    ''' Runs after every committed cell change. It dispatches on the column name, then sets EditFlg
    ''' and mProgramConsistency_CheckFlag, records undo and calls getSpecifyRow for every change
    ''' that passes the guards, including columns not named below.
    ''' </summary>
    Private Sub DgvProgram_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvProgram.CellValueChanged
        Dim mComPort As New ComPort()
        Dim cHK As New CheckItem
        ' -----------------------------------------------------
        ' 内容	:プログラムデータグリッドセル入力完了イベント
        ' 引数	:sender	：このイベントを発生させたオブジェクト
        ' 	    :e	：イベント発生時状態
        ' 戻り値	:なし
        ' -----------------------------------------------------
        Try
            ' イベントキャンセルフラグ
            If EventCencelFlg = True Then
                ' Set while this file's handlers write cells themselves, so those writes return
                ' here without uppercasing, flagging or recording undo a second time.
                Return
            End If

            ' キャストしてコントロールオブジェクトを受け取る
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            ' ------------------------------
            ' グリッドの値が変更していれば
            Dim Buff As String = CStr(DgvProgram(e.ColumnIndex, e.RowIndex).Value)
            ' Mono commits a cell left unchanged as well: an edit that changed nothing does nothing.
            If dgv.IsCurrentCellInEditMode AndAlso dgv.CurrentCell.ColumnIndex = e.ColumnIndex AndAlso dgv.CurrentCell.RowIndex = e.RowIndex AndAlso Buff = mEditStartValue Then Return

            ' Buff holds the value as committed, before any uppercasing. Label and LabelY are only
            ' uppercased, DataX and DataY go to PostProcProgramGridDataCol, and CmdX and CmdY also
            ' get status and parameter handling.
            If dgv.Columns(e.ColumnIndex).Name = "Label" Then
                ' Labelの場合

                ' 大文字に変換
                If Not DgvProgram(e.ColumnIndex, e.RowIndex).Value Is Nothing Then
                    ' The flag makes the CellValueChanged raised by this write return at the top.
                    ' Without it, the handler would run again and call SetUndoMemory a second time
                    ' for the same edit.
                    EventCencelFlg = True
                    ' For example, "p1" is stored back as "P1". Buff cannot be Nothing here
                    ' because the cell value was just checked.
                    DgvProgram(e.ColumnIndex, e.RowIndex).Value = Buff.ToUpper
                    EventCencelFlg = False
                End If
            ElseIf dgv.Columns(e.ColumnIndex).Name = "LabelY" Then
                ' LabelYの場合
                If Not DgvProgram(e.ColumnIndex, e.RowIndex).Value Is Nothing Then
                    ' Same flag-guarded uppercase write as for Label.
                    EventCencelFlg = True
                    DgvProgram(e.ColumnIndex, e.RowIndex).Value = Buff.ToUpper
                    EventCencelFlg = False
                End If
            ElseIf dgv.Columns(e.ColumnIndex).Name = "DataX" Then
                ' 値セル(X)の場合
                ' 文字列ための後処理をする
                PostProcProgramGridDataCol("X", e.RowIndex, Buff)
            ElseIf dgv.Columns(e.ColumnIndex).Name = "DataY" Then
                ' 値セル(Y)の場合
                ' 文字列ための後処理をする
                PostProcProgramGridDataCol("Y", e.RowIndex, Buff)
            ElseIf dgv.Columns(e.ColumnIndex).Name = "CmdX" Then
                ' コマンドセル(X)の場合

                ' Command(X)
                Dim strCommand As String = CStr(DgvProgram(1, e.RowIndex).Value)
                ' The command is read by column index 1. SetTraceBackPrgmCommandParameter acts
                ' only for column 1 (X) or 8 (Y), so CmdX must stay at index 1 for the parameter
                ' copy to happen.
                SetDgvCellStatus("X", strCommand, e.RowIndex)
                ' １つ前に同名のコマンドがあればそのオプション値をコピー
                SetTraceBackPrgmCommandParameter(e.ColumnIndex, e.RowIndex, strCommand)

                ' 大文字に変換
                EventCencelFlg = True
                ' SetTraceBackPrgmCommandParameter clears EventCencelFlg before returning, so the
                ' flag is raised again here around the uppercase write.
                DgvProgram(e.ColumnIndex, e.RowIndex).Value = Buff.ToUpper
                EventCencelFlg = False
            ElseIf dgv.Columns(e.ColumnIndex).Name = "CmdY" Then
                ' コマンドセル(Y)の場合

                ' Command(Y)
                Dim strCommand As String = CStr(DgvProgram(8, e.RowIndex).Value)
                ' Column index 8 is the Y-side index that SetTraceBackPrgmCommandParameter
                ' accepts.
                SetDgvCellStatus("Y", strCommand, e.RowIndex)
                ' １つ前に同名のコマンドがあればそのオプション値をコピー
                SetTraceBackPrgmCommandParameter(e.ColumnIndex, e.RowIndex, strCommand)

                ' 大文字に変換
                EventCencelFlg = True
                ' Same guarded uppercase write as for CmdX.
                DgvProgram(e.ColumnIndex, e.RowIndex).Value = Buff.ToUpper
                EventCencelFlg = False
            End If

            ' Reached for every accepted change, whatever the column.
            EditFlg = True

            mProgramConsistency_CheckFlag = True

            ' Called after the column's post-processing, so anything it reads from the cell is the
            ' processed value, such as the uppercased text.
            SetUndoMemory(e.ColumnIndex, e.RowIndex)
            getSpecifyRow()
            Return
        Catch ex As Exception
            ' Exceptions are only written to the console and then swallowed. The Finally block
            ' still disposes mComPort on every exit, including the early returns.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Return
        Finally
            If Not mComPort Is Nothing Then mComPort.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the speed, timer and end-point cells for the command just entered. It scans upward
    ''' from Row-1 to 0 in the same command column for the nearest row whose command equals Command
    ''' uppercased, and copies those three cells from it. With no match, a non-empty command
    ''' accepted by CheckInputItemCommand gets defaults "1", "0" and "0" in writable cells. For
    ''' example, with rows 0..2 holding OUT, PJP, OUT and "out" entered in row 3, row 2 is found
    ''' first and its values are copied. The function returns 0 unless CheckInputItemCommand rejects
    ''' the command.
    ''' </summary>
    Private Function SetTraceBackPrgmCommandParameter(ByVal Col As Integer, ByVal Row As Integer, ByVal Command As String) As Integer
        Dim Result As Integer = 0
        ' 1つ前に同名のコマンドがあればそのオプション値をコピー
        If Col <> 1 And Col <> 8 Then Exit Function
        Try
            ' イベントキャンセルフラグ
            EventCencelFlg = True

            ' The target columns are picked by side from SharedEnum.DgvColIndex, so X commands
            ' only touch X parameters and Y commands only touch Y parameters.
            Dim CopyEndPIndex As Integer
            Dim CopySpeedIndex As Integer
            Dim CopyTimerIndex As Integer
            If Col = 1 Then
                CopySpeedIndex = SharedEnum.DgvColIndex.SpeedX
                CopyTimerIndex = SharedEnum.DgvColIndex.TimerX
                CopyEndPIndex = SharedEnum.DgvColIndex.EndPX
            Else
                CopySpeedIndex = SharedEnum.DgvColIndex.SpeedY
                CopyTimerIndex = SharedEnum.DgvColIndex.TimerY
                CopyEndPIndex = SharedEnum.DgvColIndex.EndPY
            End If
            Dim prevCommand As String = ""
            ' Declared outside the loop so that after Exit For it still holds the matching row. It
            ' is used only when find_flg is True.
            Dim prevCommandIndex As Integer
            Dim find_flg As Boolean = False
            ' Row 0 has no earlier rows, so it always falls through to the default branch.
            If Row > 0 Then
                For prevCommandIndex = Row - 1 To 0 Step -1
                    prevCommand = CStr(DgvProgram(Col, prevCommandIndex).Value)
                    ' Earlier rows hold commands already uppercased by
                    ' DgvProgram_CellValueChanged, so a lowercase entry still matches. An empty
                    ' cell never counts as a match.
                    If prevCommand <> "" AndAlso prevCommand = Command.ToUpper Then
                        find_flg = True
                        Exit For
                    End If
                Next
            Else
                find_flg = False
            End If
            If find_flg = True Then
                ' A copy from a match writes the cells whether or not they are ReadOnly. Only the
                ' default branch checks ReadOnly.
                DgvProgram(CopySpeedIndex, Row).Value = DgvProgram(CopySpeedIndex, prevCommandIndex).Value
                DgvProgram(CopyTimerIndex, Row).Value = DgvProgram(CopyTimerIndex, prevCommandIndex).Value
                DgvProgram(CopyEndPIndex, Row).Value = DgvProgram(CopyEndPIndex, prevCommandIndex).Value
            Else
                If Command <> "" Then
                    ' Only a result of 0 leads to the defaults. Any other result is returned
                    ' unchanged to the caller.
                    Dim Flag As Integer = CheckInputItemCommand(Command)
                    If Flag = 0 Then
                        ' Read-only parameter cells keep their current value.
                        If DgvProgram(CopySpeedIndex, Row).ReadOnly = False Then
                            DgvProgram(CopySpeedIndex, Row).Value = "1"
                        End If
                        If DgvProgram(CopyTimerIndex, Row).ReadOnly = False Then
                            DgvProgram(CopyTimerIndex, Row).Value = "0"
                        End If
                        If DgvProgram(CopyEndPIndex, Row).ReadOnly = False Then
                            DgvProgram(CopyEndPIndex, Row).Value = "0"
                        End If
                    Else
                        Result = Flag
                    End If
                End If
            End If
            EventCencelFlg = False
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            ' Rethrows after logging, so the caller's Catch decides what happens next.
            Throw
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' A combo cell with a ValueMember (EndP: Id 1/0) shows its item's DisplayMember (On/Off), which Mono does not look up.
    ''' </summary>
    Private Sub DgvProgram_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DgvProgram.CellFormatting
        ' Only combo columns that have a ValueMember are translated. Other columns, and Nothing
        ' values, keep the text the grid already formatted.
        Dim column As DataGridViewComboBoxColumn = TryCast(DgvProgram.Columns(e.ColumnIndex), DataGridViewComboBoxColumn)
        If column Is Nothing OrElse String.IsNullOrEmpty(column.ValueMember) OrElse e.Value Is Nothing Then Exit Sub
        ' Linear scan of the column's DataSource, which must be a DataTable for the DirectCast to
        ' succeed. Comparing both sides through CStr lets a stored 1 match an Id of 1 whatever
        ' their types. The loop does not exit early, so the last matching row wins, and with no
        ' match the value is shown unchanged.
        For Each item As DataRow In DirectCast(column.DataSource, DataTable).Rows
            If CStr(item(column.ValueMember)) = CStr(e.Value) Then e.Value = item(column.DisplayMember)
        Next
    End Sub
    ''' <summary>
    ''' Runs for any grid data error. It shows pop-up message 504, empties the offending cell and
    ''' sets e.Cancel.
    ''' </summary>
    Private Sub DgvProgram_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DgvProgram.DataError
        ' ------------------------------------------------------
        ' 内容	:プログラムデータグリッドデータエラーイベント
        ' 引数	:sender	：このイベントを発生させたオブジェクト
        ' 	    :e	：イベント発生時状態
        ' 戻り値	:なし
        ' ------------------------------------------------------

        ' エラーメッセージ出力
        Dim ErrMsg As String = PoPUpJpnEngNameTable.GetPopUpMsg(504)
        MessageBox.Show(ErrMsg, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)

        ' セルの値を空文字に戻す
        DgvProgram(e.ColumnIndex, e.RowIndex).Value = ""

        ' 処理をキャンセルする
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Runs each time a cell enters edit mode. It records the starting value and attaches the
    ''' handlers for the column being edited.
    ''' </summary>
    Private Sub DgvProgram_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvProgram.EditingControlShowing
        ' ------------------------------------------------------
        ' 内容	:編集機能ショーインメソッドイベント
        ' 引数	:sender	：このイベントを発生させたオブジェクト
        ' 	    :e	：イベント発生時状態
        ' 戻り値	:なし
        ' ------------------------------------------------------

        Try
            ' Read by DgvProgram_CellValueChanged to ignore a commit that left the text unchanged.
            mEditStartValue = CStr(DgvProgram.CurrentCell.Value)
            ' 編集機能付コントロールの種類判定
            If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
                ' キャストしてコントロールオブジェクトを受け取る
                Dim dgv As DataGridView = DirectCast(sender, DataGridView)
                ' The editing combo starts on the cell's item (Mono leaves it on the list's first item).
                Dim cellCombo As DataGridViewComboBoxEditingControl = DirectCast(e.Control, DataGridViewComboBoxEditingControl)
                ' FindStringExact returns -1 when the formatted text is not in the list, which
                ' leaves nothing selected. This runs before the AddHandler calls below, so the
                ' handlers added here do not fire for it.
                cellCombo.SelectedIndex = cellCombo.FindStringExact(CStr(dgv.CurrentCell.FormattedValue))
                Select Case dgv.CurrentCell.OwningColumn.Name
                    Case "CmdX"
                        ' DataGridViewComboBox keeps the current combo editor in a form-level
                        ' field.
                        DataGridViewComboBox = DirectCast(e.Control, DataGridViewComboBoxEditingControl)
                        ' DropDown style allows typed text, and each keystroke raises TextChanged,
                        ' which can open the command dialogs.
                        DataGridViewComboBox.DropDownStyle = ComboBoxStyle.DropDown
                        AddHandler DataGridViewComboBox.SelectedIndexChanged, AddressOf DataGridViewComboBoxCmdX_SelectedIndexChanged
                        AddHandler DataGridViewComboBox.TextChanged, AddressOf DataGridViewComboBoxCmdX_TextChanged
                    Case "SpeedX"
                        DataGridViewComboBox = DirectCast(e.Control, DataGridViewComboBoxEditingControl)
                        AddHandler DataGridViewComboBox.SelectedIndexChanged, AddressOf DataGridViewComboBoxSpeedX_SelectedIndexChanged
                    Case "TimerX"
                        DataGridViewComboBox = DirectCast(e.Control, DataGridViewComboBoxEditingControl)
                        AddHandler DataGridViewComboBox.SelectedIndexChanged, AddressOf DataGridViewComboBoxTimerX_SelectedIndexChanged
                    Case "CmdY"
                        DataGridViewComboBox = DirectCast(e.Control, DataGridViewComboBoxEditingControl)
                        DataGridViewComboBox.DropDownStyle = ComboBoxStyle.DropDown
                        AddHandler DataGridViewComboBox.SelectedIndexChanged, AddressOf DataGridViewComboBoxCmdY_SelectedIndexChanged
                        AddHandler DataGridViewComboBox.TextChanged, AddressOf DataGridViewComboBoxCmdY_TextChanged
                    Case "SpeedY"
                        DataGridViewComboBox = DirectCast(e.Control, DataGridViewComboBoxEditingControl)
                        AddHandler DataGridViewComboBox.SelectedIndexChanged, AddressOf DataGridViewComboBoxSpeedY_SelectedIndexChanged
                    Case "TimerY"
                        DataGridViewComboBox = DirectCast(e.Control, DataGridViewComboBoxEditingControl)
                        AddHandler DataGridViewComboBox.SelectedIndexChanged, AddressOf DataGridViewComboBoxTimerY_SelectedIndexChanged
                End Select
            End If

            If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
                ' キャストしてコントロールオブジェクトを受け取る
                Dim dgv As DataGridView = DirectCast(sender, DataGridView)
                Dim dataGridViewText As DataGridViewTextBoxEditingControl = DirectCast(e.Control, DataGridViewTextBoxEditingControl)
                Select Case dgv.CurrentCell.OwningColumn.Name
                    Case "Label"
                        ' プロセスラベル部分記述可能文字
                        RemoveHandler dataGridViewText.KeyPress, AddressOf dataGridViewTextBoxLabel_KeyPress
                        AddHandler dataGridViewText.KeyPress, AddressOf dataGridViewTextBoxLabel_KeyPress
                    Case Else
                        '-- 処理なし
                End Select
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Filters typing in Label cells. Only digits, Backspace, P, J, S (either case), "+" and "-"
    ''' get through. Any other key is swallowed with e.Handled, so typing "p1+" passes but "a" is
    ''' dropped.
    ''' </summary>
    Private Sub dataGridViewTextBoxLabel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' While the flag is set, every key passes unfiltered.
        If EventCencelFlg = True Then Return

        ' プロセスラベル部分記述可能文字
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack And e.KeyChar.ToString.ToUpper <> "P"c And e.KeyChar.ToString.ToUpper <> "J"c And e.KeyChar.ToString.ToUpper <> "S"c And e.KeyChar.ToString.ToUpper <> "+"c And e.KeyChar.ToString.ToUpper <> "-"c Then
            e.Handled = True
        Else
            '-- 処理なし
        End If
    End Sub
    ''' <summary>
    ''' The selected speed text must be an integer string, because Integer.Parse throws on empty or
    ''' non-numeric text.
    ''' </summary>
    Private Sub DataGridViewComboBoxSpeedX_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim cmb As DataGridViewComboBoxEditingControl = DirectCast(sender, DataGridViewComboBoxEditingControl)

        'ハイライトタイマー設定
        ShowDriveSpeedXHilight(Integer.Parse(cmb.Text))
    End Sub

    ''' <summary>
    ''' Same integer-text precondition as the X speed handler, feeding the Y highlight.
    ''' </summary>
    Private Sub DataGridViewComboBoxSpeedY_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim cmb As DataGridViewComboBoxEditingControl = DirectCast(sender, DataGridViewComboBoxEditingControl)

        'ハイライトタイマー設定
        ShowDriveSpeedYHilight(Integer.Parse(cmb.Text))
    End Sub

    ''' <summary>
    ''' The timer text must parse as an integer before ShowPostTimerXHilight is called.
    ''' </summary>
    Private Sub DataGridViewComboBoxTimerX_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim cmb As DataGridViewComboBoxEditingControl = DirectCast(sender, DataGridViewComboBoxEditingControl)

        'ハイライトタイマー設定
        ShowPostTimerXHilight(Integer.Parse(cmb.Text))
    End Sub

    ''' <summary>
    ''' Y counterpart of the timer handler, with the same parse precondition.
    ''' </summary>
    Private Sub DataGridViewComboBoxTimerY_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim cmb As DataGridViewComboBoxEditingControl = DirectCast(sender, DataGridViewComboBoxEditingControl)

        'ハイライトタイマー設定
        ShowPostTimerYHilight(Integer.Parse(cmb.Text))
    End Sub
    ''' <summary>
    ''' Runs on every text change in the CmdX editor. When the uppercased text is a flow command
    ''' (PJP, IJP, OUT, OTP) it opens FrmProgramSub modally, and for SSP it opens FrmProgramSSP.
    ''' After the dialog closes it commits the edit and writes the dialog's command and value into
    ''' CmdX and DataX of row ColInfo.Row.
    ''' </summary>
    Private Sub DataGridViewComboBoxCmdX_TextChanged(sender As Object, e As System.EventArgs)
        If EventCencelFlg = True Then Return
        Dim cmb As DataGridViewComboBoxEditingControl
        Dim CMD As String
        Try
            cmb = DirectCast(sender, DataGridViewComboBoxEditingControl)
            CMD = cmb.Text.ToUpper
            If CMD = "PJP" OrElse CMD = "IJP" OrElse CMD = "OUT" OrElse CMD = "OTP" Then
                mFrmProgramSub = New FrmProgramSub(Me)
                ' The dialog is placed next to the edited cell. For example, with the grid at X 10
                ' and ColInfo.X 100, Left is 516 + 10 + 100 + 50 = 676. Top adds the form, grid
                ' and cell Y positions plus 80.
                mFrmProgramSub.Left = 516 + DgvProgram.Location.X + ColInfo.X + 50
                mFrmProgramSub.Top = Me.Location.Y + DgvProgram.Location.Y + ColInfo.Y + 80
                mFrmProgramSub.Axis = "X"
                mFrmProgramSub.Command = CMD
                ' The dialog is prefilled only when the row already holds this command, so
                ' reopening an existing OUT row shows its data while switching from another
                ' command starts blank.
                If CMD = DgvProgram("CmdX", ColInfo.Row).Value Then
                    mFrmProgramSub.Value = DgvProgram("DataX", ColInfo.Row).Value
                Else
                    mFrmProgramSub.Value = "" ' Blank
                End If
                ' The row's previous command and data go to the dialog as OldCommand and OldValue,
                ' whatever was typed.
                mFrmProgramSub.OldCommand = DgvProgram("CmdX", ColInfo.Row).Value
                mFrmProgramSub.OldValue = DgvProgram("DataX", ColInfo.Row).Value
                mFrmProgramSub.ShowDialog()
                ' Set after every dialog close, whichever way the dialog was closed.
                mProgramSubFixedFlg = True
                ' Commits the typed text to the cell before the dialog's results overwrite CmdX
                ' and DataX below.
                DgvProgram.EndEdit(DataGridViewDataErrorContexts.Commit)

                DgvProgram("CmdX", ColInfo.Row).Value = mFrmProgramSub.Command
                DgvProgram("DataX", ColInfo.Row).Value = mFrmProgramSub.Value
                ' The dialog's value goes through the same data post-processing as a DataX edit.
                ' The SSP branch has no such call.
                PostProcProgramGridDataCol("X", ColInfo.Row, mFrmProgramSub.Value)
                ' A form shown with ShowDialog is not disposed on close, so it is disposed here
                ' after its values have been read.
                mFrmProgramSub.Dispose()

            ElseIf CMD = "SSP" Then
                ' Same sequence as above with the SSP dialog, which uses its SSP_Command and
                ' SSP_Value properties.
                mFrmProgramSSP = New FrmProgramSSP(Me)
                mFrmProgramSSP.Left = 516 + DgvProgram.Location.X + ColInfo.X + 50
                mFrmProgramSSP.Top = Me.Location.Y + DgvProgram.Location.Y + ColInfo.Y + 80
                mFrmProgramSSP.Axis = "X"
                mFrmProgramSSP.SSP_Command = CMD
                If CMD = DgvProgram("CmdX", ColInfo.Row).Value Then
                    mFrmProgramSSP.SSP_Value = DgvProgram("DataX", ColInfo.Row).Value
                Else
                    mFrmProgramSSP.SSP_Value = "" ' Blank
                End If
                mFrmProgramSSP.OldSSP_Command = DgvProgram("CmdX", ColInfo.Row).Value
                mFrmProgramSSP.OldSSP_Value = DgvProgram("DataX", ColInfo.Row).Value
                mFrmProgramSSP.ShowDialog()
                mProgramSubFixedFlg = True
                DgvProgram.EndEdit(DataGridViewDataErrorContexts.Commit)

                DgvProgram("CmdX", ColInfo.Row).Value = mFrmProgramSSP.SSP_Command
                DgvProgram("DataX", ColInfo.Row).Value = mFrmProgramSSP.SSP_Value
                mFrmProgramSSP.Dispose()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Y-side counterpart of DataGridViewComboBoxCmdX_TextChanged. It writes the dialog results
    ''' into CmdY and DataY, and runs Y post-processing only for the flow commands.
    ''' </summary>
    Private Sub DataGridViewComboBoxCmdY_TextChanged(sender As Object, e As System.EventArgs)
        If EventCencelFlg = True Then Return
        Dim cmb As DataGridViewComboBoxEditingControl
        Dim CMD As String
        Try
            cmb = DirectCast(sender, DataGridViewComboBoxEditingControl)
            CMD = cmb.Text.ToUpper
            If CMD = "PJP" OrElse CMD = "IJP" OrElse CMD = "OUT" OrElse CMD = "OTP" Then
                ' フロー制御の場合にサブウィンドウを表示
                mFrmProgramSub = New FrmProgramSub(Me)
                mFrmProgramSub.Left = 516 + DgvProgram.Location.X + ColInfo.X + 50
                mFrmProgramSub.Top = Me.Location.Y + DgvProgram.Location.Y + ColInfo.Y + 80
                mFrmProgramSub.Axis = "Y"
                mFrmProgramSub.Command = CMD
                If CMD = DgvProgram("CmdY", ColInfo.Row).Value Then
                    mFrmProgramSub.Value = DgvProgram("DataY", ColInfo.Row).Value
                Else
                    mFrmProgramSub.Value = "" ' Blank
                End If
                mFrmProgramSub.OldCommand = DgvProgram("CmdY", ColInfo.Row).Value
                mFrmProgramSub.OldValue = DgvProgram("DataY", ColInfo.Row).Value
                ' Modal, so the grid writes below wait until the dialog closes.
                mFrmProgramSub.ShowDialog()
                mProgramSubFixedFlg = True
                DgvProgram.EndEdit(DataGridViewDataErrorContexts.Commit)

                DgvProgram("CmdY", ColInfo.Row).Value = mFrmProgramSub.Command
                DgvProgram("DataY", ColInfo.Row).Value = mFrmProgramSub.Value
                PostProcProgramGridDataCol("Y", ColInfo.Row, mFrmProgramSub.Value)
                mFrmProgramSub.Dispose()

            ElseIf CMD = "SSP" Then
                mFrmProgramSSP = New FrmProgramSSP(Me)
                mFrmProgramSSP.Left = 516 + DgvProgram.Location.X + ColInfo.X + 50
                mFrmProgramSSP.Top = Me.Location.Y + DgvProgram.Location.Y + ColInfo.Y + 80
                mFrmProgramSSP.Axis = "Y"
                mFrmProgramSSP.SSP_Command = CMD
                If CMD = DgvProgram("CmdY", ColInfo.Row).Value Then
                    mFrmProgramSSP.SSP_Value = DgvProgram("DataY", ColInfo.Row).Value
                Else
                    mFrmProgramSSP.SSP_Value = "" ' Blank
                End If
                mFrmProgramSSP.OldSSP_Command = DgvProgram("CmdY", ColInfo.Row).Value
                mFrmProgramSSP.OldSSP_Value = DgvProgram("DataY", ColInfo.Row).Value
                mFrmProgramSSP.ShowDialog()
                mProgramSubFixedFlg = True
                ' Commits the typed text before the SSP results are written into CmdY and DataY.
                DgvProgram.EndEdit(DataGridViewDataErrorContexts.Commit)

                DgvProgram("CmdY", ColInfo.Row).Value = mFrmProgramSSP.SSP_Command
                DgvProgram("DataY", ColInfo.Row).Value = mFrmProgramSSP.SSP_Value
                mFrmProgramSSP.Dispose()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Handles a pick from the CmdX list. It refreshes the row's cell status for the chosen
    ''' command, then calls SSP_ShowFrmInputSub for SSP and ShowFrmInputSub for anything else. The
    ''' target row is ColInfo.Row, so ColInfo must already point at the row being edited.
    ''' </summary>
    Private Sub DataGridViewComboBoxCmdX_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim cmb As DataGridViewComboBoxEditingControl = DirectCast(sender, DataGridViewComboBoxEditingControl)
        Dim strCmd As String = cmb.Text.ToUpper

        Try
            'Speed表示更新
            SetDgvCellStatus("X", cmb.Text, ColInfo.Row)
            'Soft SSP処理の場合は Sub Form を表示しない。
            If strCmd = "SSP" Then
                SSP_ShowFrmInputSub("X", cmb.Text, ColInfo.Row)
            Else
                ShowFrmInputSub("X", cmb.Text, ColInfo.Row)
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Y-side counterpart of DataGridViewComboBoxCmdX_SelectedIndexChanged, with the same reliance
    ''' on ColInfo.Row.
    ''' </summary>
    Private Sub DataGridViewComboBoxCmdY_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim cmb As DataGridViewComboBoxEditingControl = DirectCast(sender, DataGridViewComboBoxEditingControl)
        Dim strCmd As String = cmb.Text.ToUpper

        Try
            'Speed表示更新
            SetDgvCellStatus("Y", cmb.Text, ColInfo.Row)

            'Soft SSP処理の場合は Sub Form を表示しない。
            If strCmd = "SSP" Then
                ' An SSP pick goes to the SSP input routine, and every other command goes to
                ' ShowFrmInputSub.
                SSP_ShowFrmInputSub("Y", cmb.Text, ColInfo.Row)
            Else
                ShowFrmInputSub("Y", cmb.Text, ColInfo.Row)
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
#Region "Function,Method"
#End Region

End Class
