' Inserts rows or cells into the DgvProgram grid and pastes clipboard text into it; columns 0 to 5
' belong to the X axis, columns 7 to 12 to the Y axis, and column 6 to neither. InsertDgv picks a
' mode from the selection. It then either calls InsertDgvRow to push whole rows down, or calls
' InsertDgvCell to push one axis's cells down by copying them through the system clipboard and
' writing them back lower. PasteDgv writes tab-separated clipboard text into the grid and checks
' each value against its column. InsertDgv and PasteDgv raise EventCencelFlg while they edit. On
' success they set EditFlg and mProgramConsistency_CheckFlag and store an undo point at the
' current cell.
Partial Public Class FrmProgram
    Inherits Form

#Region "Declare variables"

#End Region

#Region "InsertDelete row column"
    ''' <summary>
    ''' Slide Row
    ''' </summary>
    ''' <param name="StartRow">Start Slide Row</param>
    ''' <param name="startCol">Start Slide Column</param>
    ''' <param name="Cells">Slide Target String Array</param>
    ''' <param name="EndColX">End Slide X column</param>
    ''' <param name="EndColY">End Slide Y column</param>
    ''' <remarks></remarks>
    Private Sub SlideRowTwoAxes(ByVal StartRow As Integer, ByVal startCol As Integer, ByVal Cells As ArrayList, ByVal EndColX As Integer, ByVal EndColY As Integer)
        ' Writes a block of text rows, one String() per row, into the grid with its top-left at
        ' (startCol, StartRow). EndColX and EndColY are offsets within each row's values, not grid
        ' columns. Example: with startCol 7 and EndColX 5, the value landing in grid column 12
        ' gets the On/Off conversion.
        Try
            For row As Integer = 0 To Cells.Count - 1
                Dim RowValues() As String = CType(Cells(row), String())
                For col As Integer = 0 To RowValues.Length - 1
                    ' Values that would land past the last grid column are dropped. Rows are not
                    ' bounds-checked, so the caller must keep StartRow plus Cells.Count within the
                    ' row count.
                    If startCol + col <= DgvProgram.Columns.Count - 1 Then
                        ' The copied text holds "On"/"Off" for the on/off columns (Mono copies the
                        ' stored "1"/"0"), but their cells store "1"/"0", so those texts are converted back. Any other text,
                        ' including empty, is written as "".
                        If col = EndColX OrElse col = EndColY Then
                            Dim Value As String = ""
                            If RowValues(col) = "On" OrElse RowValues(col) = "1" Then
                                Value = "1"     ' Checked
                            ElseIf RowValues(col) = "Off" OrElse RowValues(col) = "0" Then
                                Value = "0"    ' Unchecked
                            End If
                            Me.DgvProgram(startCol + col, StartRow + row).Value = Value
                        Else
                            Me.DgvProgram(startCol + col, StartRow + row).Value = RowValues(col)
                        End If
                    End If
                Next
            Next row
        Catch ex As Exception
            ' Logs the exception with the class and method name, then rethrows the original
            ' exception to the caller.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Execute Insert cell dgv
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InsertDgv()
        ' Decides from the selection whether to insert whole rows or to shift one axis's cells
        ' down. Afterwards it restores the selection the user had, marks the program as edited and
        ' stores an undo point.
        Dim Mode As String
        Dim InsDelCount As Integer
        Dim SelRange As SelectedCellRange
        Dim CellsIndex(0) As Integer
        Dim CounterInt As Integer = 0
        Dim InsDelRow As Integer = 0

        Try
            ' Raised while this method edits the grid, and lowered again both on the early return
            ' and at the normal end.
            EventCencelFlg = True
            ' InsDelRow is handed to GetInsDelRowCount and is later used as the first row
            ' InsertDgvCell shifts from. The returned count is how many rows the cells move down.
            InsDelCount = GetInsDelRowCount(InsDelRow)
            SelRange = GetSelectedCellRange()

            ' Any fully selected row wins over a cell range. Otherwise the range's start column
            ' picks the axis: StartCol 3 gives "X", StartCol 9 gives "Y", and StartCol 6 or above
            ' 12 returns without changing anything.
            If Me.DgvProgram.Rows.GetRowCount(DataGridViewElementStates.Selected) <> 0 Then
                Mode = "All"
            ElseIf 0 <= SelRange.StartCol AndAlso SelRange.StartCol <= 5 Then
                Mode = "X"
            ElseIf 7 <= SelRange.StartCol AndAlso SelRange.StartCol <= 12 Then
                Mode = "Y"
            Else
                EventCencelFlg = False
                Return
            End If

            ' The selection highlight is hidden while InsertDgvCell selects and copies large
            ' temporary ranges, and it is set back to SkyBlue with Window text at the end.
            Me.DgvProgram.DefaultCellStyle.SelectionBackColor = Color.Transparent
            Me.DgvProgram.DefaultCellStyle.SelectionForeColor = SystemColors.ControlText

            Select Case Mode
                Case "All"
                    ' Whole rows are inserted only when InsDelCount is zero. With a nonzero count
                    ' this case changes no rows but still reaches the flag and undo steps below.
                    If InsDelCount = 0 Then
                        ' Row indexes are recorded before inserting. For a contiguous selection,
                        ' reselecting the same indexes afterwards highlights the newly inserted
                        ' blank rows, because InsertDgvRow inserts at the first selected row.
                        For Each r As DataGridViewRow In Me.DgvProgram.SelectedRows
                            ' CellsIndex starts with one slot and each pass grows it to CounterInt
                            ' + 1 elements, so three selected rows leave three indexes.
                            ReDim Preserve CellsIndex(CounterInt)
                            CellsIndex(CounterInt) = r.Index
                            CounterInt += 1
                        Next
                        InsertDgvRow()
                        Me.DgvProgram.ClearSelection()
                        ' Sorting makes CellsIndex(0) the topmost recorded row, which becomes the
                        ' current row while keeping the current column.
                        Array.Sort(CellsIndex)
                        Me.DgvProgram.CurrentCell = Me.DgvProgram(Me.DgvProgram.CurrentCell.ColumnIndex, CellsIndex(0))
                        For i As Integer = 0 To CellsIndex.Length - 1
                            Me.DgvProgram.Rows(CellsIndex(i)).Selected = True
                        Next i
                    End If
                Case "X", "Y"
                    ' InsertDgvCell clears the selection for its own copy, so the user's original
                    ' rectangle from SelRange is reselected afterwards.
                    InsertDgvCell(Mode, InsDelCount, InsDelRow)
                    Me.DgvProgram.ClearSelection()
                    For m As Integer = SelRange.StartRow To SelRange.EndRow
                        For k As Integer = SelRange.StartCol To SelRange.EndCol
                            Me.DgvProgram(k, m).Selected = True
                        Next k
                    Next m
            End Select
            Me.DgvProgram.DefaultCellStyle.SelectionBackColor = Color.SkyBlue
            Me.DgvProgram.DefaultCellStyle.SelectionForeColor = SystemColors.Window
            Me.DgvProgram.Refresh()
            Me.EditFlg = True
            EventCencelFlg = False
            mProgramConsistency_CheckFlag = True
            ' The undo snapshot is taken only after all cell changes and flags are in place.
            SetUndoMemory(Me.DgvProgram.CurrentCell.ColumnIndex, Me.DgvProgram.CurrentCell.RowIndex)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' DgvProgram insert row
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InsertDgvRow()
        ' Inserts as many blank rows as are selected, at the first selected row, then removes the
        ' same number from the bottom so the row count stays the same. Example: with rows 10 to 12
        ' selected, three rows go in at 10, old row 10 becomes row 13, and the last three rows are
        ' deleted.
        Dim FirstRow As Integer
        Dim SelRowCount As Integer
        Dim Counter As Integer
        Try
            With Me.DgvProgram
                ' GetFirstRow gives the lowest selected index; the whole block goes in there even
                ' if the selection has gaps.
                FirstRow = .Rows.GetFirstRow(DataGridViewElementStates.Selected)
                SelRowCount = .Rows.GetRowCount(DataGridViewElementStates.Selected)
                .Rows.Insert(FirstRow, SelRowCount)

                For Counter = 1 To SelRowCount
                    ' Rows.Count is re-read on each pass, so the current last row is removed each
                    ' time and its contents are lost.
                    .Rows.RemoveAt(Me.DgvProgram.Rows.Count - 1)
                Next
            End With
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Insert DgvProgram Cell
    ''' </summary>
    ''' <param name="Mode">X, Y and both axis movement pattern</param>
    ''' <remarks></remarks>
    Private Sub InsertDgvCell(ByVal Mode As String, ByVal RowCount As Integer, ByVal MinIndex As Integer)
        ' Shifts the cells of one axis, columns StartEdge to EndEdge, down by RowCount rows from
        ' MinIndex, and leaves the other columns untouched. It selects the block that must move,
        ' copies it to the system clipboard, reads the text back, writes it RowCount rows lower
        ' and then blanks the vacated rows. Row 999 is treated as the bottom, and content pushed
        ' past it is discarded. Whatever the user had on the clipboard is replaced.
        Dim StartEdge As Integer
        Dim ClipStr As ArrayList
        Dim EndEdge As Integer
        Dim EndSlideClmn As Integer     ' Slide end column cel index number
        Dim EndSlideClmnX As Integer    ' Slide end column X cel index number
        Dim EndSlideClmnY As Integer    ' Slide end column Y cel index number
        Dim SplitString As String()
        Dim SplitStr As String()
        Dim rowindex As Integer

        Try
            Me.DgvProgram.ClearSelection()
            ' Start and end columns come from the mode, so "X" and "Y" shift different column
            ' groups on the same rows.
            StartEdge = GetInsDelStartCell(Mode)
            EndEdge = GetInsDelEndCell(Mode)
            ' The end line on the top for insert
            If MinIndex = 999 Then
                ' Initialization of selecting cell
                For counter As Integer = StartEdge To EndEdge
                    ' When MinIndex is the bottom row, or the shift would move every selected row
                    ' past it, only row 999 is selected, so the copy holds just that row.
                    Me.DgvProgram(counter, 999).Selected = True
                Next
            ElseIf MinIndex > 999 - RowCount Then
                ' Initialization of selecting cell
                For counter As Integer = StartEdge To EndEdge
                    Me.DgvProgram(counter, 999).Selected = True
                Next
            Else
                ' Initialization of selecting cell
                For k As Integer = MinIndex To 999 - RowCount
                    For counter As Integer = StartEdge To EndEdge
                        ' Selects every row that stays inside the grid after the shift. Example:
                        ' MinIndex 10 and RowCount 3 select rows 10 to 996, which land on rows 13
                        ' to 999, so the old rows 997 to 999 are dropped.
                        Me.DgvProgram(counter, k).Selected = True
                    Next
                Next
            End If
            ' Copy of selected cell
            Clipboard.SetDataObject(Me.DgvProgram.GetClipboardContent)
            ' ClipStr has the shape SlideRowTwoAxes expects: an ArrayList holding one String() per
            ' row.
            ClipStr = New ArrayList
            ' The copied text is split into lines and then into tab-separated fields; CRLF is
            ' first turned into LF so both line endings split the same way.
            SplitString = Split(Clipboard.GetText.Replace(vbCrLf, vbLf), vbLf)
            For rowcounter As Integer = 0 To SplitString.Length - 1
                ' New String array size
                SplitStr = Split(SplitString(rowcounter), vbTab)
                '  Information addition
                ClipStr.Add(SplitStr)
            Next
            ' The destination row is MinIndex + RowCount, capped at 999. Example: MinIndex 998
            ' with RowCount 3 gives 999, so row 999 is copied back onto itself.
            If MinIndex = 999 Then
                rowindex = MinIndex
            ElseIf 999 < MinIndex + RowCount Then
                rowindex = 999
            Else
                rowindex = MinIndex + RowCount
            End If
            ' Single-axis mode passes one slide end column to SlideRow; two-axis mode passes
            ' separate X and Y end columns.
            If gExecMode = SharedEnum.ExecMode.AnAxis Then
                EndSlideClmn = GetInsDelSlideEndCol(Mode)
                SlideRow(rowindex, StartEdge, ClipStr, EndSlideClmn)
            Else
                EndSlideClmnX = GetInsDelSlideEndCol(Mode, "X")
                EndSlideClmnY = GetInsDelSlideEndCol(Mode, "Y")
                SlideRow(rowindex, StartEdge, ClipStr, EndSlideClmnX, EndSlideClmnY)
            End If

            ' Delete back to selected information
            For rowcounter As Integer = MinIndex To MinIndex + RowCount - 1
                ' The RowCount vacated rows from MinIndex are blanked only in the shifted columns,
                ' so the other axis keeps its values.
                For counter As Integer = StartEdge To EndEdge
                    Me.DgvProgram(counter, rowcounter).Value = ""
                Next
            Next
            ' Cell status is refreshed for every row from MinIndex to the end, because the shifted
            ' mode values (column 1 for X, column 8 for Y) now sit in different rows. Column 8 is
            ' read only in two-axis mode.
            For i As Integer = MinIndex To Me.DgvProgram.Rows.Count - 1
                SetDgvCellStatus("X", CStr(Me.DgvProgram.Item(1, i).Value), i)
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    SetDgvCellStatus("Y", CStr(Me.DgvProgram.Item(8, i).Value), i)
                End If
            Next
            ' Deselects the same row range the non-bottom branch selected for the copy.
            For rowcounter As Integer = MinIndex To 999 - RowCount
                For counter As Integer = StartEdge To EndEdge
                    Me.DgvProgram(counter, rowcounter).Selected = False
                Next
            Next
            ' For a single-row insert the current cell is reselected where it is. For several rows
            ' the current cell moves to row MinIndex in the same column.
            If RowCount = 1 Then
                Me.DgvProgram(Me.DgvProgram.CurrentCell.ColumnIndex, Me.DgvProgram.CurrentRow.Index).Selected = True
                Me.DgvProgram.CurrentCell = Me.DgvProgram(Me.DgvProgram.CurrentCell.ColumnIndex, Me.DgvProgram.CurrentRow.Index)
            Else
                Me.DgvProgram(Me.DgvProgram.CurrentCell.ColumnIndex, MinIndex).Selected = True
                Me.DgvProgram.CurrentCell = Me.DgvProgram(Me.DgvProgram.CurrentCell.ColumnIndex, MinIndex)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub

#End Region

#Region "Copy Paste function"
    ''' <summary>
    ''' DgvProgram paste command
    ''' </summary>
    ''' <param name="axis">Paste Axis</param>
    ''' <remarks></remarks>
    Private Sub PasteDgv(ByVal axis As String)
        ' Pastes clipboard text into DgvProgram, one line per grid row and one tab-separated field
        ' per column. With every cell selected, the grid is rebuilt from the text without checks.
        ' Otherwise values are written from the selected cell onwards and checked per column, and
        ' the first rejected value stops the paste and is shown to the user.
        Dim rowindex As Integer
        Dim Message As String
        Dim check As Integer
        Dim chkflg As Boolean
        Dim row As Integer
        Dim coloum As Integer
        Dim rowClip As Integer
        Dim AryList As ArrayList
        Dim SplitString As String()
        Dim SplitStr As String()
        Dim SplitStrAxis As String()
        Dim rowcounter As Integer
        Dim counter As Integer
        Dim SpeedText As String
        Dim StrToggle As String
        Dim TimerText As String

        Try
            ' check stays 0 for a clean paste and becomes 1 at the first rejected value. It
            ' decides the error display, the edit flags and whether an undo point is stored.
            check = 0                                           'Check flg Normal Process
            EventCencelFlg = True
            AryList = New ArrayList
            SplitString = Split(Clipboard.GetText.Replace(vbCrLf, vbLf), vbLf)
            For rowcounter = 0 To SplitString.Length - 1
                SplitStr = Split(SplitString(rowcounter), vbTab) 'New String array size
                AryList.Add(SplitStr)                           ' Copy information addition
            Next
            With Me.DgvProgram
                If .AreAllCellsSelected(True) = True Then
                    '*******************************************************************************************************
                    ' All cell select
                    '*******************************************************************************************************
                    .Rows.Clear()
                    For rowcounter = 0 To AryList.Count - 1         ' All Copy line loop
                        SplitStrAxis = CType(AryList(rowcounter), String())  ' Copy status 1 line cut

                        ' One row is added per clipboard line, so the grid ends with as many rows
                        ' as the text has lines. Values are written as they are, without this
                        ' method's column checks.
                        .Rows.Add()
                        ' Math.Min drops fields beyond the last column, and a short line leaves
                        ' its remaining cells unset.
                        For counter = 0 To Math.Min(SplitStrAxis.Length, .Columns.Count) - 1              ' Mathematics of a element of a string
                            Me.DgvProgram(counter, rowcounter).Value = SplitStrAxis(counter)           ' Cell Value entry
                        Next
                    Next
                Else
                    '*********************************************************************************************************
                    ' Any partial cell select
                    row = .SelectedCells(0).RowIndex            'Select Start Cell Get Row Index
                    ' Pasting starts at SelectedCells(0), the first entry of the selected-cells
                    ' collection, and advances right and down from there.
                    coloum = .SelectedCells(0).ColumnIndex      'Select Start Cell Get Column Index

                    rowindex = row                              'Select Start Cell Get BackUp Row Index
                    For rowClip = 0 To AryList.Count - 1       ' Copy Line Loop
                        If rowindex > .Rows.Count - 1 Then      ' Lines beyond the last grid row are ignored
                            Exit For
                        End If
                        ' rowcounter serves as the column cursor and is reset to the start column
                        ' for each clipboard line.
                        rowcounter = coloum                     'Select Start Cell Get BackUp Column Index
                        SplitStrAxis = CType(AryList(rowClip), String())  'Copy status 1 line cut

                        For counter = 0 To SplitStrAxis.Length - 1 ' Copy information Paste loop
                            ' Column 6 is stepped over. Example: fields A, B and C pasted from
                            ' column 5 go to columns 5, 7 and 8.
                            If rowcounter = 6 Then           ' Skip the column between the axes
                                rowcounter = 7
                            End If
                            ' Fields past the last column are ignored. The cursor stops advancing
                            ' there, so every later field of that line is ignored too.
                            If rowcounter <= (Me.DgvProgram.Columns.Count - 1) Then     'Error prevention
                                Select Case rowcounter
                                    Case 0, 7      ' Axis position
                                        ' A read-only cell keeps its value, but the cursor still
                                        ' advances, so its field is used up and the next field
                                        ' goes to the next column.
                                        If Me.DgvProgram.Item(rowcounter, rowindex).ReadOnly = False Then
                                            Me.DgvProgram.Item(rowcounter, rowindex).Value = SplitStrAxis(counter)            ' Insert Text Box Number
                                        End If
                                    Case 1, 8                                      ' Mode colum
                                        ' Mode values must pass PasteDgv_Cmd_Check before being
                                        ' written. A rejection leaves the cursor on this column
                                        ' and row, which the error display then selects.
                                        chkflg = PasteDgv_Cmd_Check(SplitStrAxis(counter))
                                        If chkflg = False Then
                                            check = 1 ' Error flg set
                                            Exit For
                                        End If
                                        If Me.DgvProgram.Item(rowcounter, rowindex).ReadOnly = False Then
                                            Me.DgvProgram.Item(rowcounter, rowindex).Value = SplitStrAxis(counter)      ' Mode(Set Value Check) 
                                        End If
                                    Case 2, 9      ' Command colum
                                        If Me.DgvProgram.Item(rowcounter, rowindex).ReadOnly = False Then
                                            Me.DgvProgram.Item(rowcounter, rowindex).Value = SplitStrAxis(counter)            ' Insert Text Box Number
                                        End If
                                    Case 3, 10     ' Di Function  colum
                                        SpeedText = ""
                                        ' Columns 3 and 10 accept only "1" to "4" or empty; any
                                        ' other value, such as "5", stops the paste.
                                        If SplitStrAxis(counter) = "1" _
                                        OrElse SplitStrAxis(counter) = "2" _
                                        OrElse SplitStrAxis(counter) = "3" _
                                        OrElse SplitStrAxis(counter) = "4" _
                                        OrElse SplitStrAxis(counter) = "" Then
                                            SpeedText = SplitStrAxis(counter)
                                        Else
                                            check = 1 ' Error flg set
                                            Exit For
                                        End If
                                        ' Set Cell Value
                                        If Me.DgvProgram.Item(rowcounter, rowindex).ReadOnly = False Then
                                            Me.DgvProgram.Item(rowcounter, rowindex).Value = SpeedText
                                        End If
                                    Case 4, 11            ' O_Set Function  colum
                                        TimerText = ""
                                        ' Columns 4 and 11 accept only "0" to "3" or empty;
                                        ' anything else stops the paste.
                                        If SplitStrAxis(counter) = "0" _
                                        OrElse SplitStrAxis(counter) = "1" _
                                        OrElse SplitStrAxis(counter) = "2" _
                                        OrElse SplitStrAxis(counter) = "3" _
                                        OrElse SplitStrAxis(counter) = "" Then
                                            TimerText = SplitStrAxis(counter)
                                        Else
                                            check = 1 ' Error flg set
                                            Exit For
                                        End If
                                        ' Set Cell Value
                                        If Me.DgvProgram.Item(rowcounter, rowindex).ReadOnly = False Then
                                            Me.DgvProgram.Item(rowcounter, rowindex).Value = TimerText
                                        End If
                                    Case 5, 12      ' On / Off colum
                                        StrToggle = ""
                                        ' Displayed "On"/"Off" (Mono copies "1"/"0") are stored as "1"/"0". An empty
                                        ' value clears the cell.
                                        If SplitStrAxis(counter) = "On" OrElse SplitStrAxis(counter) = "1" Then
                                            StrToggle = "1"
                                        ElseIf SplitStrAxis(counter) = "Off" OrElse SplitStrAxis(counter) = "0" Then
                                            StrToggle = "0"
                                        ElseIf SplitStrAxis(counter) = "" Then
                                            StrToggle = ""
                                        Else
                                            check = 1 ' Error flg set
                                            Exit For
                                        End If
                                        ' Set Cell Value status On or Off
                                        If Me.DgvProgram.Item(rowcounter, rowindex).ReadOnly = False Then
                                            Me.DgvProgram.Item(rowcounter, rowindex).Value = StrToggle
                                        End If
                                End Select
                                ' After a mode column is handled, that row's cell status is
                                ' recomputed from the stored value, even when the cell was
                                ' read-only and kept its old value.
                                If rowcounter = 1 Then
                                    ' X Axis cell status
                                    SetDgvCellStatus("X", CStr(Me.DgvProgram(1, rowindex).Value), rowindex)
                                End If
                                If rowcounter = 8 Then
                                    ' Y Axis cell status
                                    SetDgvCellStatus("Y", CStr(Me.DgvProgram(8, rowindex).Value), rowindex)
                                End If
                                rowcounter += 1                        ' Cell counter + 1
                            End If
                        Next

                        ' Paste error loop out
                        If check = 1 Then
                            ' Leaving both loops here keeps rowindex and rowcounter on the
                            ' rejected cell. Rows and cells written before it keep their pasted
                            ' values.
                            Exit For
                        End If
                        rowindex += 1                               ' line counter + 1
                    Next

                    ' Character Display Paste argument wrong
                    If check = 1 Then
                        ' The rejected cell becomes the only selection and the current cell, and
                        ' then message 504 from PoPUpJpnEngNameTable is shown.
                        Me.DgvProgram.ClearSelection()
                        Me.DgvProgram(rowcounter, rowindex).Selected = True
                        Me.DgvProgram.CurrentCell = Me.DgvProgram(rowcounter, rowindex)
                        Me.DgvProgram.Focus()
                        Message = PoPUpJpnEngNameTable.GetPopUpMsg(504)
                        MessageBox.Show(Message, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
                    End If
                End If

                ' The edit and consistency flags are set only for a clean paste; the all-cells
                ' branch never sets check, so it always counts as clean.
                If check = 0 Then
                    EditFlg = True
                    mProgramConsistency_CheckFlag = True
                End If
            End With

            ' EventCencelFlg is lowered whether or not the paste failed, but an undo point at the
            ' current cell is stored only for a clean paste.
            EventCencelFlg = False
            If check = 0 Then
                SetUndoMemory(Me.DgvProgram.CurrentCell.ColumnIndex, Me.DgvProgram.CurrentCell.RowIndex)
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub

#End Region

End Class
