' Handles the program-editing grid's Delete key, row-number painting, per-command cell locking,
' position-to-pulse conversion and undo snapshots. The undo methods share mUndoTable and the index
' mBasePos. InitializeUndo resets mBasePos and stores the base snapshot. SetUndoMemory recomputes
' the pulse columns and then stores the grid. DgvUndo steps back one slot, writes that snapshot
' into the cells and calls SetDgvCellStatus on every row to relock cells. EventCencelFlg is set
' True around programmatic grid writes and set back to False once they finish.
Option Strict Off
Option Explicit On

Imports ButtonEx
Imports System.Math

Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

#Region "メンバー変数"

#End Region

#Region "private"
    '------------------------------------------------------------------------------------
    '   privateメソッド
    '------------------------------------------------------------------------------------

    '// DataGridViewのキー、マウス操作イベント
    Private Sub DgvProgram_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvProgram.KeyDown
        ' Any exception is written to the console and shown in an error message box titled with
        ' the short application name, so a failing delete does not escape the key handler.
        Try
            ' In Run mode every key press is ignored here, so the grid cannot be edited while a
            ' program runs.
            If (OperationMode = SharedEnum.ProgramMode.Run) Then
                ' 操作禁止中は何もしない
                Exit Sub
            End If

            ' Only Delete is acted on, by calling CutDgv with False; e.Handled is not set, so the
            ' grid's own key processing still follows.
            If e.KeyCode = Keys.Delete Then
                Call CutDgv(False)

            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            ' The message box repeats the console text with a line break before the class and
            ' method name.
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, Globals.gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Draws the 1-based row number into the row header after each row paints, so row index 4 shows
    ''' "5"; nothing is drawn when row headers are hidden.
    ''' </summary>
    Private Sub DgvProgram_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DgvProgram.RowPostPaint
        Try
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            If dgv.RowHeadersVisible Then
                ' The text box starts at the row's left edge and spans only the row-header width
                ' and the row's height.
                Dim rect As Rectangle = New Rectangle(e.RowBounds.Left, e.RowBounds.Top, dgv.RowHeadersWidth, e.RowBounds.Height)
                Dim padding_top As Long = e.InheritedRowStyle.Padding.Top
                Dim padding_left As Long = e.InheritedRowStyle.Padding.Left
                ' Inflate grows the box on both sides of each axis, so left padding 2 and top
                ' padding 1 on a 20-pixel row give a box 4 pixels wider and 22 pixels high,
                ' shifted 2 left and 1 up.
                rect.Inflate(padding_left, padding_top)
                ' The grid's font and fore color are used when the row style leaves them unset;
                ' the number is right-aligned and vertically centred in the header.
                TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), If(e.InheritedRowStyle.Font, dgv.Font), rect, If(e.InheritedRowStyle.ForeColor.IsEmpty, dgv.ForeColor, e.InheritedRowStyle.ForeColor), TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            End If

        Catch ex As Exception
            ' Painting errors are only written to the console; no message box is shown and nothing
            ' is rethrown.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    '// DataGridView 指定列データを補正処理（演算等）する
    Private Sub PostProcProgramGridDataCol(ByVal Axis As String, ByVal Row As Integer, ByVal Data As String)
        ' Reads the row's command for the given axis and, for position-type commands, rewrites the
        ' entered value in the axis display format and fills the matching pulse column from
        ' ComPort.GetPositionPulseValue. PJP values may carry a ";" suffix, which is split off and
        ' appended again to both cells. Rows whose command is not listed, or whose value fails the
        ' numeric check, are left untouched.
        Dim st As String
        ' Both helpers are created on every call and disposed in the Finally block, including when
        ' an exception is rethrown.
        Dim ComPort As ComPort = New ComPort
        Dim lCheckItem As CheckItem = New CheckItem

        Try

            ' 機能選択セル情報を取得
            If Axis = "X" Then
                ' A null command cell matches no Case below, so nothing is written for that row.
                st = DgvProgram("CmdX", Row).Value
            Else
                st = DgvProgram("CmdY", Row).Value
            End If

            ' コマンドで処理を切り替え
            Select Case st

                ' These commands take a plain number in the data cell, which is converted and
                ' reformatted below.
                Case "ABS", "INC", "ABA", "ICA", "ABB", "ICB", _
                    "POS", "LNI", "CEN", "CCW", _
                        "CWI", "WTP"

                    ' 数値項目に該当するコマンドの場合
                    lCheckItem.Value = Data

                    ' A return of 0 means the value passed the mandatory numeric check; any other
                    ' result leaves both cells as they were.
                    If (lCheckItem.CheckInputItemMandatoryNumeric("") = 0) Then
                        ' 数値チェックOKの場合

                        ' データグリッドが更新されることをイベント内で制御させないようにする
                        EventCencelFlg = True

                        ' 単位名のリストの初期化
                        Dim lDispPositionFormat As String

                        ' 数値項目に該当するコマンドの場合
                        ' 単位を取得する
                        lDispPositionFormat = ComPort.GetDispPositionFormat(Axis)

                        ' 座標値から指令パルス値へ変換
                        Dim lPulseValue As Long = ComPort.GetPositionPulseValue(Axis, CDbl(Data))
                        ' データグリッドに設定するため文字列に変換　フォーマット
                        Dim lValue As String = lPulseValue.ToString.Replace(",", "")

                        ' Any axis other than "X" writes to the Y columns. Both cells use the same
                        ' display format with commas stripped, so the pulse column shows the
                        ' converted value with the same number of decimals as the position.
                        If (Axis = "X") Then
                            ' X軸の場合
                            ' 表示フォーマットの指定
                            DgvProgram("DataX", Row).Value = Double.Parse(Data).ToString(lDispPositionFormat).Replace(",", "")

                            ' 表示フォーマットの指定
                            DgvProgram("DataPulseX", Row).Value = Double.Parse(lValue).ToString(lDispPositionFormat).Replace(",", "")
                        Else
                            ' Y軸の場合
                            ' 表示フォーマットの指定
                            DgvProgram("DataY", Row).Value = Double.Parse(Data).ToString(lDispPositionFormat).Replace(",", "")

                            ' 表示フォーマットの指定
                            DgvProgram("DataPulseY", Row).Value = Double.Parse(lValue).ToString(lDispPositionFormat).Replace(",", "")

                        End If
                        ' The flag goes back to False only on this success path.
                        EventCencelFlg = False

                    End If

                Case "PJP"
                    ' 特殊処理

                    ' 数値項目に該当するコマンドの場合
                    If Not (String.IsNullOrEmpty(Data)) AndAlso Data <> "" Then
                        ' 各種サフィックスが付く仕様の場合
                        Dim lResult As Integer

                        ' サフィックス表示用区切り位置を検出
                        lResult = Data.IndexOf(";") + 1

                        ' lResult is the ";" index plus 1, so it exceeds 1 only when at least one
                        ' character precedes ";". For example "12.5;A" gives index 4, lResult 5,
                        ' suffix ";A" and number "12.5". Input without ";" (lResult 0) or starting
                        ' with ";" (lResult 1) is skipped.
                        If (lResult > 1) Then
                            ' サフィックスが存在する場合
                            '   数値と付加情報の分離
                            Dim lStr As String
                            Dim lStrSub As String
                            Dim lPulseValue As Long

                            ' サフィックスを取得
                            lStrSub = Data.Substring(lResult - 1)

                            ' 数値部分データを抽出
                            lStr = Double.Parse(Data.Substring(0, lResult - 1)).ToString.Replace(",", "")

                            ' The numeric part is round-tripped through Double.Parse, so "12.50"
                            ' becomes "12.5". A non-numeric prefix makes Double.Parse throw, and
                            ' the Catch block logs and rethrows it.
                            lCheckItem.Value = lStr

                            If (lCheckItem.CheckInputItemMandatoryNumeric("") = 0) Then
                                ' 数値チェックOKの場合

                                ' データグリッドが更新されることをイベント内で制御させないようにする
                                EventCencelFlg = True

                                ' 引数の形式にするため、サフィックスと数値は分ける
                                Dim lDispPositionFormat As String

                                ' 座標値から指令パルス値へ変換
                                ' 単位を取得する
                                lDispPositionFormat = ComPort.GetDispPositionFormat(Axis)

                                ' 座標値から指令パルス値へ変換
                                lPulseValue = ComPort.GetPositionPulseValue(Axis, Double.Parse(lStr))

                                ' 比較用に一時変数へ設定
                                ' カンマを除く
                                lStr = Replace(lPulseValue.ToString(lDispPositionFormat), ",", "")

                                ' The data cell keeps the normalised number plus suffix without
                                ' the display format, while the pulse cell is formatted, parsed
                                ' back and formatted again before the suffix is added.
                                If (Axis = "X") Then
                                    ' X軸の場合
                                    ' サフィックスは付与し直す
                                    DgvProgram("DataX", Row).Value = lCheckItem.Value & lStrSub

                                    DgvProgram("DataPulseX", Row).Value = Double.Parse(lStr).ToString(lDispPositionFormat).Replace(",", "") & lStrSub
                                Else
                                    ' Y軸の場合
                                    ' サフィックスは付与し直す
                                    DgvProgram("DataY", Row).Value = lCheckItem.Value & lStrSub

                                    DgvProgram("DataPulseY", Row).Value = Double.Parse(lStr).ToString(lDispPositionFormat).Replace(",", "") & lStrSub
                                End If
                                EventCencelFlg = False

                            End If

                        End If
                    End If
            End Select

        Catch ex As Exception
            ' The error is logged and rethrown so the caller can handle it; the Finally block
            ' still disposes both helpers.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

            Throw

        Finally
            ' Each helper is checked for Nothing before disposal.
            If Not (lCheckItem Is Nothing) Then lCheckItem.Dispose()
            If Not (ComPort Is Nothing) Then ComPort.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Sets which of the axis's Data, Speed, Timer and Endp cells on one row are editable for the
    ''' given command. Editable cells get the Window back color and locked cells get the Control
    ''' back color. Most cases also clear the cells they lock, but the ABS group and the empty
    ''' command clear nothing, and an unlisted command changes no cell before the grid is
    ''' invalidated.
    ''' </summary>
    Private Sub SetDgvCellStatus(ByVal Axis As String, ByVal Cmd As String, ByVal Row As Integer)
        ' The ProgramGrid helper is disposed by the outer Finally block, even when the inner Catch
        ' rethrows.
        Dim lProgramGrid As New ProgramGrid

        Try
            Try
                ' データグリッドの該当行の指定された軸の操作について設定する

                ' 対象列情報を取得
                Dim lTargetCol1 As SharedEnum.TargetColString
                ' Maps the axis to the names of its four target columns, so every Case below works
                ' for either axis.
                lTargetCol1 = lProgramGrid.GetTargetCol(Axis)

                ' コマンドで処理を切り替え
                Select Case Cmd

                    ' Every input cell is editable and no value is cleared.
                    Case "ABS", "INC", "ABB", "ICB"
                        '// データ項目 入力可

                        DgvProgram(lTargetCol1.Data, Row).ReadOnly = False
                        DgvProgram(lTargetCol1.Speed, Row).ReadOnly = False
                        DgvProgram(lTargetCol1.Timer, Row).ReadOnly = False
                        DgvProgram(lTargetCol1.Endp, Row).ReadOnly = False

                        DgvProgram(lTargetCol1.Data, Row).Style.BackColor = System.Drawing.SystemColors.Window
                        DgvProgram(lTargetCol1.Speed, Row).Style.BackColor = System.Drawing.SystemColors.Window
                        DgvProgram(lTargetCol1.Timer, Row).Style.BackColor = System.Drawing.SystemColors.Window
                        DgvProgram(lTargetCol1.Endp, Row).Style.BackColor = System.Drawing.SystemColors.Window

                    ' Only the data cell accepts input; the speed, timer and end-point cells are
                    ' emptied and locked.
                    Case "JMP", "JSR", "REP", "TIM", _
                            "SPD", "POS", "SSP", "CEN", _
                            "WTP", "RNY"
                        'データ項目 のみ入力可

                        DgvProgram(lTargetCol1.Data, Row).ReadOnly = False
                        DgvProgram(lTargetCol1.Speed, Row).ReadOnly = True
                        DgvProgram(lTargetCol1.Timer, Row).ReadOnly = True
                        DgvProgram(lTargetCol1.Endp, Row).ReadOnly = True

                        DgvProgram(lTargetCol1.Speed, Row).Value = ""
                        DgvProgram(lTargetCol1.Timer, Row).Value = ""
                        DgvProgram(lTargetCol1.Endp, Row).Value = ""

                        DgvProgram(lTargetCol1.Data, Row).Style.BackColor = System.Drawing.SystemColors.Window
                        DgvProgram(lTargetCol1.Speed, Row).Style.BackColor = System.Drawing.SystemColors.Control
                        DgvProgram(lTargetCol1.Timer, Row).Style.BackColor = System.Drawing.SystemColors.Control
                        DgvProgram(lTargetCol1.Endp, Row).Style.BackColor = System.Drawing.SystemColors.Control

                    ' Data and speed stay editable; the timer and end-point cells are emptied and
                    ' locked.
                    Case "ABA", "ICA", "CNT"
                        'データ項目, スピード項目 入力可

                        DgvProgram(lTargetCol1.Data, Row).ReadOnly = False
                        DgvProgram(lTargetCol1.Speed, Row).ReadOnly = False
                        DgvProgram(lTargetCol1.Timer, Row).ReadOnly = True
                        DgvProgram(lTargetCol1.Endp, Row).ReadOnly = True

                        DgvProgram(lTargetCol1.Data, Row).Style.BackColor = System.Drawing.SystemColors.Window
                        DgvProgram(lTargetCol1.Speed, Row).Style.BackColor = System.Drawing.SystemColors.Window
                        DgvProgram(lTargetCol1.Timer, Row).Style.BackColor = System.Drawing.SystemColors.Control
                        DgvProgram(lTargetCol1.Endp, Row).Style.BackColor = System.Drawing.SystemColors.Control

                        DgvProgram(lTargetCol1.Timer, Row).Value = ""
                        DgvProgram(lTargetCol1.Endp, Row).Value = ""

                    ' The lock layout depends on the axis. For "Y" only the data cell is editable,
                    ' and any other axis also keeps the speed cell editable.
                    Case "LNI", "CWI", "CCW"
                        If Axis = "Y" Then
                            'データ項目 のみ入力可

                            DgvProgram(lTargetCol1.Data, Row).ReadOnly = False
                            DgvProgram(lTargetCol1.Speed, Row).ReadOnly = True
                            DgvProgram(lTargetCol1.Timer, Row).ReadOnly = True
                            DgvProgram(lTargetCol1.Endp, Row).ReadOnly = True

                            DgvProgram(lTargetCol1.Data, Row).Style.BackColor = System.Drawing.SystemColors.Window
                            DgvProgram(lTargetCol1.Speed, Row).Style.BackColor = System.Drawing.SystemColors.Control
                            DgvProgram(lTargetCol1.Timer, Row).Style.BackColor = System.Drawing.SystemColors.Control
                            DgvProgram(lTargetCol1.Endp, Row).Style.BackColor = System.Drawing.SystemColors.Control

                            DgvProgram(lTargetCol1.Timer, Row).Value = ""
                            DgvProgram(lTargetCol1.Speed, Row).Value = ""
                            DgvProgram(lTargetCol1.Endp, Row).Value = ""
                        Else
                            'データ項目 スピード項目 入力可

                            DgvProgram(lTargetCol1.Data, Row).ReadOnly = False
                            DgvProgram(lTargetCol1.Speed, Row).ReadOnly = False
                            DgvProgram(lTargetCol1.Timer, Row).ReadOnly = True
                            DgvProgram(lTargetCol1.Endp, Row).ReadOnly = True

                            DgvProgram(lTargetCol1.Data, Row).Style.BackColor = System.Drawing.SystemColors.Window
                            DgvProgram(lTargetCol1.Speed, Row).Style.BackColor = System.Drawing.SystemColors.Window
                            DgvProgram(lTargetCol1.Timer, Row).Style.BackColor = System.Drawing.SystemColors.Control
                            DgvProgram(lTargetCol1.Endp, Row).Style.BackColor = System.Drawing.SystemColors.Control

                            DgvProgram(lTargetCol1.Timer, Row).Value = ""
                            DgvProgram(lTargetCol1.Endp, Row).Value = ""
                        End If

                    ' Only the timer cell stays editable; the other three cells are emptied.
                    Case "IST", "SST"
                        ' タイマー入力のみ可能

                        DgvProgram(lTargetCol1.Data, Row).ReadOnly = True
                        DgvProgram(lTargetCol1.Speed, Row).ReadOnly = True
                        DgvProgram(lTargetCol1.Timer, Row).ReadOnly = False
                        DgvProgram(lTargetCol1.Endp, Row).ReadOnly = True

                        DgvProgram(lTargetCol1.Data, Row).Style.BackColor = System.Drawing.SystemColors.Control
                        DgvProgram(lTargetCol1.Speed, Row).Style.BackColor = System.Drawing.SystemColors.Control
                        DgvProgram(lTargetCol1.Timer, Row).Style.BackColor = System.Drawing.SystemColors.Window
                        DgvProgram(lTargetCol1.Endp, Row).Style.BackColor = System.Drawing.SystemColors.Control

                        DgvProgram(lTargetCol1.Data, Row).Value = ""
                        DgvProgram(lTargetCol1.Speed, Row).Value = ""
                        DgvProgram(lTargetCol1.Endp, Row).Value = ""

                    ' Only the end-point cell stays editable; the data, speed and timer cells are
                    ' emptied.
                    Case "HOM", "HMB"
                        ' エンドモードのみ

                        DgvProgram(lTargetCol1.Data, Row).ReadOnly = True
                        DgvProgram(lTargetCol1.Speed, Row).ReadOnly = True
                        DgvProgram(lTargetCol1.Timer, Row).ReadOnly = True
                        DgvProgram(lTargetCol1.Endp, Row).ReadOnly = False

                        DgvProgram(lTargetCol1.Data, Row).Style.BackColor = System.Drawing.SystemColors.Control
                        DgvProgram(lTargetCol1.Speed, Row).Style.BackColor = System.Drawing.SystemColors.Control
                        DgvProgram(lTargetCol1.Timer, Row).Style.BackColor = System.Drawing.SystemColors.Control
                        DgvProgram(lTargetCol1.Endp, Row).Style.BackColor = System.Drawing.SystemColors.Window

                        DgvProgram(lTargetCol1.Data, Row).Value = ""
                        DgvProgram(lTargetCol1.Speed, Row).Value = ""
                        DgvProgram(lTargetCol1.Timer, Row).Value = ""

                    ' These commands take no input, so all four cells are emptied and locked.
                    Case "RET", "RED", "END", "NOP", _
                            "PST", "WTY", "WTE", "PAS"
                        ' 入力項目なし

                        DgvProgram(lTargetCol1.Data, Row).ReadOnly = True
                        DgvProgram(lTargetCol1.Speed, Row).ReadOnly = True
                        DgvProgram(lTargetCol1.Timer, Row).ReadOnly = True
                        DgvProgram(lTargetCol1.Endp, Row).ReadOnly = True

                        DgvProgram(lTargetCol1.Data, Row).Style.BackColor = System.Drawing.SystemColors.Control
                        DgvProgram(lTargetCol1.Speed, Row).Style.BackColor = System.Drawing.SystemColors.Control
                        DgvProgram(lTargetCol1.Timer, Row).Style.BackColor = System.Drawing.SystemColors.Control
                        DgvProgram(lTargetCol1.Endp, Row).Style.BackColor = System.Drawing.SystemColors.Control

                        DgvProgram(lTargetCol1.Data, Row).Value = ""
                        DgvProgram(lTargetCol1.Speed, Row).Value = ""
                        DgvProgram(lTargetCol1.Timer, Row).Value = ""
                        DgvProgram(lTargetCol1.Endp, Row).Value = ""

                    ' Data-only layout, as for the JMP group; PJP values may carry the ";" suffix
                    ' handled in PostProcProgramGridDataCol.
                    Case "OUT", "OTP", "IJP", "PJP"
                        '　特殊処理(データのみ)

                        DgvProgram(lTargetCol1.Data, Row).ReadOnly = False
                        DgvProgram(lTargetCol1.Speed, Row).ReadOnly = True
                        DgvProgram(lTargetCol1.Timer, Row).ReadOnly = True
                        DgvProgram(lTargetCol1.Endp, Row).ReadOnly = True

                        DgvProgram(lTargetCol1.Data, Row).Style.BackColor = System.Drawing.SystemColors.Window
                        DgvProgram(lTargetCol1.Speed, Row).Style.BackColor = System.Drawing.SystemColors.Control
                        DgvProgram(lTargetCol1.Timer, Row).Style.BackColor = System.Drawing.SystemColors.Control
                        DgvProgram(lTargetCol1.Endp, Row).Style.BackColor = System.Drawing.SystemColors.Control

                        DgvProgram(lTargetCol1.Speed, Row).Value = ""
                        DgvProgram(lTargetCol1.Timer, Row).Value = ""
                        DgvProgram(lTargetCol1.Endp, Row).Value = ""

                    ' With no command selected every cell is unlocked, and existing values are
                    ' kept.
                    Case "" ' 未入力

                        DgvProgram(lTargetCol1.Data, Row).ReadOnly = False
                        DgvProgram(lTargetCol1.Speed, Row).ReadOnly = False
                        DgvProgram(lTargetCol1.Timer, Row).ReadOnly = False
                        DgvProgram(lTargetCol1.Endp, Row).ReadOnly = False

                        DgvProgram(lTargetCol1.Data, Row).Style.BackColor = System.Drawing.SystemColors.Window
                        DgvProgram(lTargetCol1.Speed, Row).Style.BackColor = System.Drawing.SystemColors.Window
                        DgvProgram(lTargetCol1.Timer, Row).Style.BackColor = System.Drawing.SystemColors.Window
                        DgvProgram(lTargetCol1.Endp, Row).Style.BackColor = System.Drawing.SystemColors.Window


                End Select

                ' 表示を無効化    ※セグゾーンの選択色が混在する為
                DgvProgram.Invalidate()

            Catch ex As Exception
                ' The error is logged with the class and method name, then rethrown to the caller.
                Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

                Throw

            End Try
        Finally
            ' lProgramGrid is disposed even when the inner block rethrows.
            lProgramGrid.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Undoes one step. mBasePos always points at the snapshot of the current grid, so undo moves
    ''' it back one and writes the older snapshot into the cells. The cursor is then moved to that
    ''' snapshot's stored cell and every row's cell locks are reapplied.
    ''' </summary>
    Private Sub DgvUndo()
        Dim lRowCol As Integer
        Dim lColCol As Integer
        Dim lRecord As ArrayList
        Dim lRowData As Object
        Dim lColValue As Object

        Try
            ' Undoテーブル位置を1つ戻す
            If (mBasePos - 1 < 0) Then
                ' When mBasePos is 0 only the base snapshot remains, so there is nothing older and
                ' the grid is left unchanged.
                Exit Sub
            End If
            ' The new index selects the snapshot to restore.
            mBasePos = mBasePos - 1

            ' インデックスが0なら編集なし
            If (mBasePos = 0) Then
                ' Back at the base snapshot the grid matches its state when InitializeUndo ran;
                ' for example, two edits give mBasePos 2, and two undos bring it to 0 and clear
                ' EditFlg.
                EditFlg = False

            End If

            ' DGVを更新する際に行われるイベントをキャンセルする
            EventCencelFlg = True

            ' The counters track the target cell while walking the nested snapshot lists.
            lRowCol = 0
            lColCol = 0

            ' Undoテーブルから保存データを取得
            lRecord = mUndoTable(mBasePos).Dgv
            ' A slot with no stored grid blanks every cell instead.
            If lRecord Is Nothing Then
                ' すべてのセル情報を消去する
                For lRowCol = 0 To DgvProgram.Rows.Count - 1
                    For lColCol = 0 To DgvProgram.Columns.Count - 1
                        DgvProgram.Item(lColCol, lRowCol).Value = ""
                    Next
                Next

            Else
                ' Each inner list is written from column 0 rightward into successive rows. Grid
                ' rows beyond the snapshot keep their values, and a snapshot larger than the grid
                ' makes Item throw.
                For Each lRowData In lRecord
                    For Each lColValue In lRowData
                        ' DGVに復元
                        DgvProgram.Item(lColCol, lRowCol).Value = lColValue
                        ' 列カウンタを1つずらす
                        lColCol = lColCol + 1
                    Next
                    ' 行カウンタを1つずらす
                    lRowCol = lRowCol + 1
                    ' フィールドへのインデックスを0にする
                    lColCol = 0
                Next

            End If
            ' 最後のセル操作位置を記録
            DgvProgram.CurrentCell = DgvProgram.Item(mUndoTable(mBasePos).Col, mUndoTable(mBasePos).Row)

            ' レコードを総なめにする
            For lRowCol = 0 To DgvProgram.Rows.Count - 1

                ' Column 1 holds the X command; SetDgvCellStatus re-locks cells to match the
                ' restored command and also clears the cells that command locks.
                SetDgvCellStatus("X", DgvProgram.Item(1, lRowCol).Value, lRowCol)
                ' Y cells are only processed in two-axis mode; column 8 holds the Y command.
                If (Globals.gExecMode = SharedEnum.ExecMode.TwoAxes) Then
                    SetDgvCellStatus("Y", DgvProgram.Item(8, lRowCol).Value, lRowCol)
                End If


            Next

            ' The flag is reset only when the restore finishes without an exception.
            EventCencelFlg = False

        Catch ex As Exception
            ' The error is logged and rethrown to the caller.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)

            Throw

        End Try
    End Sub

    '------------------------------------------------------------------------------------
    '   すべての操作記録を消去する
    '   rvalue:なし
    '   param:なし
    '------------------------------------------------------------------------------------
    Public Sub InitializeUndo()

        ' Setting mBasePos to -1 lets SetUndoMemory increment it to 0 and store the current grid
        ' as the base snapshot that undo cannot go past.
        Try
            ' インデックスの初期位置を指定する
            mBasePos = -1

            ' データグリッドをUndoテーブルへ記録する
            SetUndoMemory(0, 0)

        Catch ex As Exception
            ' The log line also records mBasePos to show which slot was in use.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name & ":::" & mBasePos.ToString)

            Throw
        End Try
    End Sub

    '----------------------------------------------------------------------------------------
    '   データグリッド情報をUndoテーブルへ記録
    '   rvalue:なし
    '   param:
    '       Col:最後に操作した列
    '       Row:最後に操作した行
    '----------------------------------------------------------------------------------------
    Private Sub SetUndoMemory(ByVal Col As Integer, ByVal Row As Integer)

        ' The counter drives the shift loop below.
        Dim lIcount As Integer = 1

        ' Any exception is logged with mBasePos and rethrown.
        Try

            ' UndoMemoryTableの全てを一つずつ前へ移動する
            If mBasePos > 19 Then
                ' From mBasePos 20 upward, every entry moves down one slot and the oldest is
                ' dropped. mBasePos is not incremented, so the new snapshot overwrites the slot at
                ' mBasePos, whose old content has just moved down.
                For lIcount = 1 To mUndoTable.Length - 1
                    mUndoTable(lIcount - 1).Dgv = mUndoTable(lIcount).Dgv
                    mUndoTable(lIcount - 1).Row = mUndoTable(lIcount).Row
                    mUndoTable(lIcount - 1).Col = mUndoTable(lIcount).Col
                Next
            Else
                ' インデックスが上記処理を行わず無事なら
                ' インデックスをインクリメントする
                mBasePos = mBasePos + 1
            End If

            ' Each row's hidden pulse value follows its position data (insert, delete, cut and paste move only the shown cells).
            For Each axis As String In If(gExecMode = SharedEnum.ExecMode.TwoAxes, {"X", "Y"}, {"X"})
                ' Each numeric position cell is passed through PostProcProgramGridDataCol, which
                ' also reformats the position itself. A PJP value with a suffix such as "12;A"
                ' fails IsNumeric, so its pulse cell is not recomputed here.
                For r As Integer = 0 To DgvProgram.RowCount - 1
                    ' Rows whose command is not a position command are left unchanged by the
                    ' called method, even when their data cell is numeric.
                    If IsNumeric(DgvProgram("Data" & axis, r).Value) Then PostProcProgramGridDataCol(axis, r, CStr(DgvProgram("Data" & axis, r).Value))
                Next
            Next

            ' データグリッドをUndoテーブルへ記録する
            mUndoTable(mBasePos).Dgv = SaveDgvState()
            ' The column and row are stored so that DgvUndo can move the current cell back to them
            ' after restoring this snapshot.
            mUndoTable(mBasePos).Row = Row
            mUndoTable(mBasePos).Col = Col

        Catch ex As Exception
            ' The log line includes mBasePos so a failing slot can be identified before the error
            ' is rethrown.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name & ":::" & mBasePos.ToString)

            Throw
        End Try
    End Sub

#End Region


End Class
