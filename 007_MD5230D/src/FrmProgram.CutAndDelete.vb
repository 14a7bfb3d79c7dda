' Cuts, clears and deletes cells of the program grid DgvProgram, either as whole rows or as the X
' block (columns 0–5) or Y block (columns 7–12) of the selected rows. CutDgv empties the selected
' cells, optionally copying them to the clipboard first. DeleteDgv picks a mode from the
' selection, then either removes whole rows through DeleteDgvRow or, through DeleteDgvCell, shifts
' the cells below a block upward. DeleteDgvCell moves data by selecting the cells below, copying
' them to the clipboard, parsing the tab-separated text and writing it back higher up through
' SlideRow and SlideRowTwoAxes, which turn On/Off text into 1/0 in the last column of the block.
' The grid is treated as 1000 rows, indexes 0 to 999, and both entry points raise EventCencelFlg
' while they work and finish by setting EditFlg, mProgramConsistency_CheckFlag and an undo entry.
Option Explicit On
Imports System.Xml.XPath

Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

#Region "プロパティ"
#End Region

    ''' <summary>
    ''' セルをカット(コピー)する
    ''' </summary>
    ''' <param name="ClipBoardCopy"></param>
    ''' <remarks></remarks>
    Private Sub CutDgv(ByVal ClipBoardCopy As Boolean)
        Try
            ' EventCencelFlg stays True while the cells are being emptied and is set back to False
            ' before the undo entry is written.
            EventCencelFlg = True
            ' With ClipBoardCopy True the selection is put on the clipboard before it is emptied,
            ' which makes this a cut; with False the cells are only cleared.
            If ClipBoardCopy = True Then
                Clipboard.SetDataObject(DgvProgram.GetClipboardContent)
            End If
            ' When whole rows are selected, every cell of those rows is emptied; otherwise only
            ' the selected cells are. The grid's new-row placeholder is skipped.
            If DgvProgram.Rows.GetRowCount(DataGridViewElementStates.Selected) > 0 Then
                For Each Row As DataGridViewRow In DgvProgram.SelectedRows
                    If Row.IsNewRow = False Then
                        For Each cell As DataGridViewCell In Row.Cells
                            cell.Value = ""
                            ' Column 1 holds the X status source and column 8 the Y one; clearing
                            ' either reruns SetDgvCellStatus for that row with the now-empty value
                            ' so the row's status follows.
                            If cell.ColumnIndex = 1 Then
                                SetDgvCellStatus("X", DgvProgram.Item(1, cell.RowIndex).Value, cell.RowIndex)
                            End If
                            If cell.ColumnIndex = 8 Then
                                SetDgvCellStatus("Y", DgvProgram.Item(8, cell.RowIndex).Value, cell.RowIndex)
                            End If
                        Next
                    End If
                Next
            Else
                For Each cell As DataGridViewCell In DgvProgram.SelectedCells
                    DgvProgram.Item(cell.ColumnIndex, cell.RowIndex).Value = ""
                    If cell.ColumnIndex = 1 Then
                        SetDgvCellStatus("X", DgvProgram.Item(1, cell.RowIndex).Value, cell.RowIndex)
                    End If
                    If cell.ColumnIndex = 8 Then
                        SetDgvCellStatus("Y", DgvProgram.Item(8, cell.RowIndex).Value, cell.RowIndex)
                    End If
                Next
            End If
            EventCencelFlg = False
            ' Marks the program as edited and due for a consistency check; the undo entry below is
            ' keyed on the grid's current cell.
            EditFlg = True
            mProgramConsistency_CheckFlag = True
            'アンドゥーメモリに書き込む
            SetUndoMemory(DgvProgram.CurrentCell.ColumnIndex, DgvProgram.CurrentCell.RowIndex)
        Catch ex As Exception
            ' The failure is logged with the class and method name and rethrown unchanged, so the
            ' caller still receives it.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Walks the iterator to its end and returns the inner XML of the last node it yields, or an
    ''' empty string when it yields none; earlier nodes are overwritten.
    ''' </summary>
    Private Function GetInnerXml(ByVal ite As XPathNodeIterator) As String
        GetInnerXml = ""
        Do While ite.MoveNext
            GetInnerXml = ite.Current.InnerXml
        Loop
    End Function

    ''' <summary>
    ''' ＤＧＶのセルの削除
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DeleteDgv()
        Try
            Dim Mode As String
            ' Starts with one slot; in the All branch it is grown with ReDim Preserve to hold each
            ' selected row's index.
            Dim Index(0) As Integer
            Dim RowIndex As Integer = 0
            Dim row As DataGridViewRow
            Dim RowCount As Integer = 0
            Dim rowX As Integer
            Dim colX As Integer
            EventCencelFlg = True
            ' GetInsDelRowCount returns the number of distinct rows holding selected cells and
            ' writes the lowest such row into RowIndex. So SelRowCount holds the count and RowIndex
            ' the start row, and DeleteDgvCell takes them in that order.
            Dim SelRowCount As Integer = GetInsDelRowCount(RowIndex)
            ' Bounding rectangle of the selected cells; all zeros when whole rows are selected.
            Dim RangeSelection As SelectedCellRange = GetSelectedCellRange()
            ' A whole-row selection means All; otherwise the leftmost selected column alone picks
            ' X (0 to 5) or Y (7 to 12), so a range from column 3 to 9 counts as X. A range
            ' starting at column 6 or past 12 leaves the grid as it is, clearing EventCencelFlg
            ' before the early exit.
            If DgvProgram.Rows.GetRowCount(DataGridViewElementStates.Selected) <> 0 Then
                RowCount = DgvProgram.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Mode = "All"
            Else
                If RangeSelection.StartCol >= 0 AndAlso RangeSelection.StartCol <= 5 Then
                    Mode = "X"
                ElseIf RangeSelection.StartCol >= 7 AndAlso RangeSelection.StartCol <= 12 Then
                    Mode = "Y"
                Else
                    EventCencelFlg = False
                    Exit Sub
                End If
            End If
            ' Selection highlighting is made transparent while DeleteDgvCell selects and deselects
            ' its helper ranges, and is restored to SkyBlue with window-coloured text afterwards.
            DgvProgram.DefaultCellStyle.SelectionBackColor = Color.Transparent
            DgvProgram.DefaultCellStyle.SelectionForeColor = SystemColors.ControlText
            Select Case (Mode)
                Case "All"
                    ' Whole rows are selected in this branch, and GetInsDelRowCount counts nothing
                    ' then, so SelRowCount is 0 here.
                    If SelRowCount = 0 Then
                        RowIndex = 0
                        ' Row indexes are recorded before deletion so that, once the rows are gone
                        ' and the grid is padded back to 1000 rows, the same positions can be
                        ' selected again; they now hold the rows that moved up.
                        For Each row In DgvProgram.SelectedRows
                            ReDim Preserve Index(RowIndex)
                            Index(RowIndex) = row.Index
                            RowIndex = RowIndex + 1
                        Next
                        DeleteDgvRow()
                        DgvProgram.ClearSelection()
                        For RowIndex = 0 To Index.Length - 1
                            DgvProgram.Rows(Index(RowIndex)).Selected = True
                        Next
                    End If
                Case "X", "Y"
                    ' Selected rows with no gap between them go as one block from the lowest; with
                    ' gaps, each selected row goes on its own from the bottom up, so the rows
                    ' between stay.
                    If RangeSelection.EndRow - RangeSelection.StartRow + 1 = SelRowCount Then
                        ' Example: rows 3 to 5 selected gives 5 - 3 + 1 = 3, equal to SelRowCount
                        ' 3, so one call shifts rows 6 onward up by three starting at row 3.
                        DeleteDgvCell(Mode, SelRowCount, RowIndex)
                    Else
                        ' Example: rows 3 and 5 selected gives 3, not 2, so row 5 is deleted first
                        ' and then row 3; going bottom up keeps the lower index pointing at the
                        ' same row when its turn comes.
                        For Each rowX In (From cell As DataGridViewCell In DgvProgram.SelectedCells Select r = cell.RowIndex Distinct Order By r Descending).ToList()
                            DeleteDgvCell(Mode, 1, rowX)
                        Next
                    End If
                    ' The original rectangle is selected again, so after the shift it covers the
                    ' cells that moved into it.
                    DgvProgram.ClearSelection()
                    For rowX = RangeSelection.StartRow To RangeSelection.EndRow
                        For colX = RangeSelection.StartCol To RangeSelection.EndCol
                            DgvProgram.Item(colX, rowX).Selected = True
                        Next
                    Next
            End Select
            DgvProgram.DefaultCellStyle.SelectionBackColor = Color.SkyBlue
            DgvProgram.DefaultCellStyle.SelectionForeColor = SystemColors.Window
            DgvProgram.Refresh()
            EditFlg = True
            EventCencelFlg = False
            mProgramConsistency_CheckFlag = True
            'アンドゥーメモリに書き込む
            SetUndoMemory(DgvProgram.CurrentCell.ColumnIndex, DgvProgram.CurrentCell.RowIndex)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 選択されたセルの範囲を取得します
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSelectedCellRange() As SelectedCellRange
        ' SelectedCellRange is filled field by field without New, so it is a value type here;
        ' these zeros are what the caller gets when whole rows are selected or when no cell is
        ' selected, since Exit Try then skips straight to the Return.
        Dim item As SelectedCellRange
        item.StartRow = 0
        item.StartCol = 0
        item.EndRow = 0
        item.EndCol = 0
        Dim selectedRowList As ArrayList
        Dim selectedColList As ArrayList
        Try
            selectedRowList = New System.Collections.ArrayList
            selectedColList = New System.Collections.ArrayList
            If DgvProgram.Rows.GetRowCount(DataGridViewElementStates.Selected) = 0 Then
                ' Distinct row and column indexes are gathered and sorted so the first and last
                ' give the bounds. Example: cells at row 4 column 2 and row 1 column 5 give rows 1
                ' to 4 and columns 2 to 5.
                For Each cell As DataGridViewCell In DgvProgram.SelectedCells
                    If selectedRowList.Contains(cell.RowIndex) = False Then selectedRowList.Add(cell.RowIndex)
                    If selectedColList.Contains(cell.ColumnIndex) = False Then selectedColList.Add(cell.ColumnIndex)
                Next
                If selectedRowList.Count = 0 OrElse selectedColList.Count = 0 Then Exit Try
                selectedRowList.Sort()
                selectedColList.Sort()
                item.StartRow = selectedRowList.Item(0)
                item.EndRow = selectedRowList.Item(selectedRowList.Count - 1)
                item.StartCol = selectedColList.Item(0)
                item.EndCol = selectedColList.Item(selectedColList.Count - 1)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
        Return (item)
    End Function

    ''' <summary>
    ''' 挿入・削除の開始セルを取得します。
    ''' </summary>
    ''' <param name="Mode">処理モード。X、Ｙ、Allを指定します</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetInsDelStartCell(ByVal Mode As String) As Integer
        ' In AnAxis mode the block always starts at column 0 whatever Mode says; otherwise Y
        ' starts at column 7 and every other mode at 0.
        Select Case (gExecMode)
            Case SharedEnum.ExecMode.AnAxis
                Return 0
        End Select
        Select Case (Mode)
            Case "X"
                Return 0
            Case "Y"
                Return 7
            Case "All"
                Return 0
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' 挿入・削除の終端セルを取得します。
    ''' </summary>
    ''' <param name="Mode">処理モード。X、Ｙ、Allを指定します</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetInsDelEndCell(ByVal Mode As String) As Integer
        ' In AnAxis mode the block always ends at column 5; otherwise X ends at 5, and Y, All and
        ' any other value at 12, so All spans columns 0 to 12.
        Select Case (gExecMode)
            Case SharedEnum.ExecMode.AnAxis
                Return 5
        End Select
        Select Case (Mode)
            Case "X"
                Return 5
            Case "Y"
                Return 12
            Case "All"
                Return 12
            Case Else
                Return 12
        End Select
    End Function
    ''' <summary>
    ''' スライドする終端のセル位置を取得します。
    ''' </summary>
    ''' <param name="Mode">処理モード。X、Ｙ、Allを指定します</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetInsDelSlideEndCol(ByVal Mode As String) As Integer
        ' Gives 5 only in AnAxis mode with All or X; every other case reaches the end of the
        ' function and returns the Integer default 0.
        If (gExecMode = SharedEnum.ExecMode.AnAxis) Then
            Select Case Mode
                Case "All"
                    Return 5
                Case "X"
                    Return 5
            End Select
        Else
        End If
    End Function

    ''' <summary>
    ''' スライドする終端のセル位置を取得します。
    ''' </summary>
    ''' <param name="Mode">処理モード。X、Ｙ、Allを指定します</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetInsDelSlideEndCol(ByVal Mode As String, ByVal Axis As String) As Integer
        ' Only in TwoAxes mode does this give a column: axis X with All or X gives 5, axis Y with
        ' All or Y gives 12, and every other combination returns 0. Example: Mode Y gives 0 for X
        ' and 12 for Y.
        If (gExecMode = SharedEnum.ExecMode.TwoAxes) Then
            If (Axis = "X") Then
                Select Case Mode
                    Case "All"
                        Return 5
                    Case "X"
                        Return 5
                End Select
            ElseIf (Axis = "Y") Then
                Select Case Mode
                    Case "All"
                        Return 12
                    Case "Y"
                        Return 12
                End Select
            End If
        Else
        End If
    End Function

    ''' <summary>
    ''' 挿入・削除のする行数を取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetInsDelRowCount(ByRef MinIndex As Integer) As Integer
        Dim Rows As New ArrayList
        GetInsDelRowCount = 0
        Try
            ' A whole-row selection returns 0 without touching MinIndex, and so does an empty
            ' selection, so the caller keeps its own start value then.
            If DgvProgram.Rows.GetRowCount(DataGridViewElementStates.Selected) = 0 Then
                For Each cell As DataGridViewCell In DgvProgram.SelectedCells
                    If Rows.Contains(cell.RowIndex) = False Then Rows.Add(cell.RowIndex)
                Next
                Rows.Sort()
                GetInsDelRowCount = Rows.Count
                If Rows.Count > 0 Then
                    MinIndex = CInt(Rows.Item(0))
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        Finally
            Rows = Nothing
        End Try
    End Function

    ''' <summary>
    ''' 挿入・削除のモードを取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetInsDelMode() As String
        ' Starts at None, which is what comes back when no cell is selected or every selected cell
        ' is in column 6 or beyond 12.
        Dim Mode As String = "None"
        GetInsDelMode = Mode
        Try
            If DgvProgram.Rows.GetRowCount(DataGridViewElementStates.Selected) = 0 Then
                For Each cell As DataGridViewCell In DgvProgram.SelectedCells
                    If Mode <> "All" Then
                        ' Columns 0 and 7 force All at once. X columns 1–5 and Y columns 8–12 keep
                        ' the mode on one side until a cell of the other side appears, which turns
                        ' it to All and stops the scan; for example cells in columns 2 and 9 give
                        ' All.
                        If cell.ColumnIndex = 0 OrElse cell.ColumnIndex = 7 Then
                            Mode = "All"
                            Exit For
                        End If
                        If cell.ColumnIndex = 1 OrElse cell.ColumnIndex = 2 OrElse cell.ColumnIndex = 3 OrElse cell.ColumnIndex = 4 OrElse cell.ColumnIndex = 5 Then
                            If Mode = "None" OrElse Mode = "X" Then
                                Mode = "X"
                            Else
                                Mode = "All"
                                Exit For
                            End If
                        ElseIf cell.ColumnIndex = 8 OrElse cell.ColumnIndex = 9 OrElse cell.ColumnIndex = 10 OrElse cell.ColumnIndex = 11 OrElse cell.ColumnIndex = 12 Then
                            If Mode = "None" OrElse Mode = "Y" Then
                                Mode = "Y"
                            Else
                                Mode = "All"
                                Exit For
                            End If
                        End If
                    End If
                Next
            Else
                ' Any whole-row selection counts as All.
                Mode = "All"
            End If
            Return (Mode)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 行をそっくり削除します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DeleteDgvRow()
        Try
            ' Each selected row except the new-row placeholder is removed outright, moving every
            ' column of the rows below up.
            For Each row As DataGridViewRow In DgvProgram.SelectedRows
                If row.IsNewRow = False Then
                    DgvProgram.Rows.Remove(row)
                End If
            Next
            ' Rows are appended until the count reaches 1000, so later code can rely on row 999
            ' existing. Example: 1000 rows less 3 removed leaves 997, and the loop adds one row at
            ' each of the counts 997, 998 and 999.
            Dim index As Integer = DgvProgram.Rows.Count()
            Do While index <= 999
                DgvProgram.Rows.Add()
                index = index + 1
            Loop
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' セルの指定行を削除します。
    ''' </summary>
    ''' <param name="Mode">削除モード。X、Y、All を指定します</param>
    ''' <param name="RowCount">削除行数</param>
    ''' <param name="MinIndex">最小インデックス</param>
    ''' <remarks></remarks>
    Private Sub DeleteDgvCell(ByVal Mode As String, ByVal RowCount As Integer, ByVal MinIndex As Integer)
        Try
            '挿入削除対象セルを選択する
            DgvProgram.ClearSelection()
            ' The source block is columns StartCell to EndCell of the rows below the deleted ones,
            ' from MinIndex + RowCount down to the last row 999.
            Dim StartCell As Integer = GetInsDelStartCell(Mode)
            Dim EndCell As Integer = GetInsDelEndCell(Mode)
            ' When the deleted block reaches the last row there is nothing below it, so only row
            ' 999 is selected. For example, MinIndex 998 with RowCount 2 copies row 999 onto row
            ' 998, and the clearing step below then empties rows 998 and 999.
            If MinIndex = 999 Then
                For k As Integer = StartCell To EndCell
                    DgvProgram.Item(k, 999).Selected = True
                Next
            ElseIf MinIndex + RowCount > 999 Then
                For k As Integer = StartCell To EndCell
                    DgvProgram.Item(k, 999).Selected = True
                Next
            Else
                ' Example: MinIndex 10 and RowCount 3 select rows 13 to 999 of the block.
                For i As Integer = MinIndex + RowCount To 999
                    For k As Integer = StartCell To EndCell
                        DgvProgram.Item(k, i).Selected = True
                    Next
                Next
            End If
            'セルの内容をスライド
            Clipboard.SetDataObject(DgvProgram.GetClipboardContent)
            ' The copied block has replaced the clipboard contents; its text is parsed back into
            ' one string array per row, split at the line break (CRLF or LF) between rows and at Tab between cells.
            Dim ClipBoardList As New ArrayList
            Dim ClipBoardSubList() As String
            Dim RowStr() As String = Split(Clipboard.GetText().Replace(vbCrLf, vbLf), vbLf, , vbBinaryCompare)
            For j As Integer = 0 To RowStr.Length - 1
                ClipBoardSubList = Split(RowStr(j), vbTab, , vbBinaryCompare)
                ClipBoardList.Add(ClipBoardSubList)
            Next
            ' The copied rows are written starting at MinIndex in column StartCell, which moves
            ' the block up by RowCount; AnAxis passes one end column, and other modes pass both
            ' axes' end columns and let SlideRow choose.
            If Globals.gExecMode = SharedEnum.ExecMode.AnAxis Then
                Dim EndColX As Integer = GetInsDelSlideEndCol(Mode)
                SlideRow(MinIndex, StartCell, ClipBoardList, EndColX)
            Else
                Dim EndColX As Integer = GetInsDelSlideEndCol(Mode, "X")
                Dim EndColY As Integer = GetInsDelSlideEndCol(Mode, "Y")
                SlideRow(MinIndex, StartCell, ClipBoardList, EndColX, EndColY)
            End If
            ' The last RowCount rows of the block, now repeated higher up, are emptied counting
            ' down from row 999; with MinIndex 10 and RowCount 3 that is rows 999, 998 and 997. A
            ' RowCount of 0 runs no pass.
            For i As Integer = 999 To 999 - RowCount + 1 Step -1
                For k As Integer = StartCell To EndCell
                    DgvProgram.Item(k, i).Value = ""
                Next
            Next
            'ステータスの再設定
            For i As Integer = 0 To DgvProgram.Rows.Count - 1
                SetDgvCellStatus("X", DgvProgram.Item(1, i).Value, i)
                If Globals.gExecMode = SharedEnum.ExecMode.TwoAxes Then SetDgvCellStatus("Y", DgvProgram.Item(8, i).Value, i)
            Next
            ' The helper selection made for copying is removed again over the same rows and
            ' columns.
            For i As Integer = MinIndex + RowCount To 999
                For k As Integer = StartCell To EndCell
                    DgvProgram.Item(k, i).Selected = False
                Next
            Next
            'XYモード・１行だけ削除されたときの対応
            If RowCount = 1 Then
                ' For a single-row delete the current cell stays where it is and is selected.
                DgvProgram(DgvProgram.CurrentCell.ColumnIndex, DgvProgram.CurrentRow.Index).Selected = True
                DgvProgram.CurrentCell = DgvProgram(DgvProgram.CurrentCell.ColumnIndex, DgvProgram.CurrentRow.Index)
            Else
                ' For several rows the current column's cell in row MinIndex, the first shifted
                ' row, is selected and made current.
                DgvProgram(DgvProgram.CurrentCell.ColumnIndex, MinIndex).Selected = True
                DgvProgram.CurrentCell = DgvProgram(DgvProgram.CurrentCell.ColumnIndex, MinIndex)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 行をスライドします。
    ''' </summary>
    ''' <param name="StartRow">スライドさせる。開始行</param>
    ''' <param name="Cells">セル内容</param>
    ''' <param name="EndColX">スライドさせる末尾列</param>
    ''' <remarks></remarks>
    Private Sub SlideRow(ByVal StartRow As Integer, ByVal startCol As Integer, ByVal Cells As ArrayList, ByVal EndColX As Integer)
        Try
            Dim bfr As String = ""
            Dim row As Integer = 0
            Dim col As Integer = 0
            Dim value As String = ""
            ' Each array is one row and each string one column, written from (startCol, StartRow)
            ' rightward and downward; row advances and col resets after every array. Example: with
            ' StartRow 10 and startCol 0, the third string of the second array lands in column 2
            ' of row 11.
            For Each str() As String In Cells
                For Each cell As String In str
                    ' col counts from 0 relative to startCol; in ModeX startCol is always 0, so it
                    ' equals the absolute column. That column's text reads On or Off (1 or 0 in Mono's copy) and is stored
                    ' back as 1 or 0; any other text becomes empty.
                    If col = EndColX Then
                        If cell = "On" OrElse cell = "1" Then
                            DgvProgram(startCol + col, StartRow + row).Value = "1"
                        ElseIf cell = "Off" OrElse cell = "0" Then
                            DgvProgram(startCol + col, StartRow + row).Value = "0"
                        Else
                            DgvProgram(startCol + col, StartRow + row).Value = ""
                        End If
                    Else
                        DgvProgram(startCol + col, StartRow + row).Value = cell
                    End If
                    col = col + 1
                Next
                row = row + 1
                col = 0
            Next
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 行をスライドします。
    ''' </summary>
    ''' <param name="StartRow">スライドさせる。開始行</param>
    ''' <param name="Cells">セル内容</param>
    ''' <param name="EndColX">スライドさせる末尾列X</param>
    ''' <param name="EndColY">スライドさせる末尾列Y</param>
    ''' <remarks></remarks>
    Private Sub SlideRow(ByVal StartRow As Integer, ByVal startCol As Integer, ByVal Cells As ArrayList, ByVal EndColX As Integer, ByVal EndColY As Integer)
        Try
            ' An end column of 0 marks that axis as not taking part: X only or Y only goes to the
            ' four-argument SlideRowTwoAxes with the nonzero column, both nonzero go to the
            ' overload taking both columns, and both 0 writes nothing.
            If EndColX <> 0 And EndColY = 0 Then
                SlideRowTwoAxes(StartRow, startCol, Cells, EndColX)
            ElseIf EndColX = 0 And EndColY <> 0 Then
                SlideRowTwoAxes(StartRow, startCol, Cells, EndColY)
            ElseIf EndColX <> 0 And EndColY <> 0 Then
                SlideRowTwoAxes(StartRow, startCol, Cells, EndColX, EndColY)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 行をスライドします。
    ''' </summary>
    ''' <param name="StartRow">スライドさせる。開始行</param>
    ''' <param name="Cells">セル内容</param>
    ''' <param name="EndCol">スライドさせる末尾列</param>
    ''' <remarks></remarks>
    Private Sub SlideRowTwoAxes(ByVal StartRow As Integer, ByVal startCol As Integer, ByVal Cells As ArrayList, ByVal EndCol As Integer)
        Try
            ' Only columns that exist in the grid are written, so text wider than the grid to the
            ' right of startCol is dropped.
            For index As Integer = 0 To Cells.Count - 1
                Dim str() As String = Cells.Item(index)
                For index2 As Integer = 0 To str.Length - 1
                    If (startCol + index2 < DgvProgram.Columns.Count) Then
                        ' Here the absolute column is compared, so EndCol 12 means grid column 12
                        ' whatever startCol is. On and Off (1 and 0 in Mono's copy) become 1 and 0, other text empty.
                        If (startCol + index2) = EndCol Then
                            Dim Value As String = ""
                            If str(index2) = "On" OrElse str(index2) = "1" Then
                                Value = "1"
                            ElseIf str(index2) = "Off" OrElse str(index2) = "0" Then
                                Value = "0"
                            End If
                            ' Example: in Y mode startCol is 7 and EndCol 12, so the sixth string
                            ' of each row (index2 5) is converted and written to column 12.
                            DgvProgram(startCol + index2, StartRow + index).Value = Value
                        Else
                            DgvProgram.Item(startCol + index2, StartRow + index).Value = str(index2)
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub
End Class
