' Validates a program held in a DataTable, one axis at a time, and drives parts of the form's
' display. The checks pick the X or Y column set from the Axis argument and walk the rows or query
' them with DataTable.Select. They report the first problem as an ErrorInfo carrying an
' InputStatus code plus the row and grid column to point at. The problems are subroutine (JSR)
' nesting that is too deep, REP nesting beyond three levels, and REP/RED counts that do not
' balance, whether for the whole axis or for each firm label. Two recursive helpers follow JSR
' jump addresses from row to row. The display helpers colour one of several speed or timer labels
' cyan. ExecuteCommandSet appends a "PRG SET" command to the per-axis command buffer at
' mCommandCount and advances that shared counter.
Option Strict Off
Option Explicit On


Imports MD5230D.Consts
Imports MD5230D.SharedEnum

Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
#Region "プログラム　チェック関連メソッド"

    ''' <summary>
    ''' [Sub]分岐階層数のチェック
    ''' </summary>
    ''' <remarks>　＊JSR命令が３階層時にエラーとする（２階層まで可能）</remarks>
    Private Function CheckSubLevel(ByVal Axis As String, ByVal t As DataTable) As ErrorInfo
        ' No stays 0 when the check passes; only a detected error overwrites No, Row and Col, so
        ' callers can test No for success.
        Dim err As New ErrorInfo
        err.Axis = Axis
        err.No = 0
        err.Row = 0
        err.Col = 0

        Try
            Dim i As Integer = 0
            Dim j As Integer = 0
            Dim tmp1 As String = ""
            Dim tmp2 As String = ""
            Dim SubName As String = ""
            Dim CmdStr As String = ""
            Dim LabelNo As Integer = 0
            Dim bError As Boolean = False
            Dim dc As Short = 0
            Dim dr() As DataRow = Nothing
            Dim labelColumn As String = ""
            Dim firmlabelcolumn As String = ""

            ' Any Axis value other than "X" gets the Y column set. LabelNo is the grid column
            ' reported on error: 1 for X, 8 for Y.
            If Axis = "X" Then
                CmdStr = "CmdX"
                LabelNo = 1
                labelColumn = "Label"
                firmlabelcolumn = "FirmLabel"
            Else
                CmdStr = "CmdY"
                LabelNo = 8
                labelColumn = "LabelY"
                firmlabelcolumn = "FirmLabelY"
            End If

            ' Each row whose label starts with "S" begins a fresh depth count. The count dc starts
            ' at 1 for the subroutine itself and is raised by CheckSubLevelProc for each nested
            ' JSR hop.
            For i = 0 To t.Rows.Count - 1
                tmp1 = t.Rows(i).Item(labelColumn).ToString
                tmp2 = t.Rows(i).Item(firmlabelcolumn).ToString
                ' The empty-string test must come before Substring(0, 1), which would throw on "".
                If Not tmp1 Is Nothing AndAlso tmp1 <> "" AndAlso tmp1.Substring(0, 1) = "S" Then
                    dc = dc + 1

                    '//該当するLABLE行
                    dr = Nothing
                    ' Finds every JSR row that belongs to the same firm label as the S row, i.e.
                    ' the calls made directly from this subroutine.
                    dr = t.Select(firmlabelcolumn & "='" & tmp2 & "' And " & CmdStr & "='JSR'")
                    If dr.Length > 0 Then
                        ' dc is passed ByRef and comes back holding the deepest level reached
                        ' before any early exit. For example, S1 jumps to L2, L2 jumps to L3, and
                        ' L3 jumps to L4, with each target label existing. That takes dc to 2, 3
                        ' and then 4, which stops the scan.
                        CheckSubLevelProc(Axis, t, dr, dc)
                        If dc > 3 Then
                            Exit For
                        End If
                    End If
                End If
                ' Runs for every row that did not trigger the Exit For, so dc can only still be
                ' above 3 after the loop if the limit was hit.
                dc = 0
            Next

            If dc > 3 Then
                err.No = SharedEnum.InputStatus.SubLevelError '//'[Sub]分岐階層数のチェック
                ' Exit For leaves i on the S row whose call chain was too deep, so that row is the
                ' one reported.
                err.Row = i
                err.Col = LabelNo
            End If
        Catch ex As Exception

            ' Logs the message with class and method name to the console, then rethrows the same
            ' exception with its stack intact. Every method here handles errors this way.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try

        Return err
    End Function

    ''' <summary>
    ''' Walks each JSR row in dr and follows its jump address (the data column) depth-first. SubCnt
    ''' is raised while inside a call whose target label exists and lowered again on return, so it
    ''' tracks the current depth, not a total. It returns True when the walk completes, but
    ''' CheckSubLevel ignores the result and reads SubCnt instead.
    ''' </summary>
    Private Function CheckSubLevelProc(ByVal Axis As String, ByVal t As DataTable, ByVal dr() As DataRow, ByRef SubCnt As Short) As Boolean
        CheckSubLevelProc = False

        Try
            Dim tmp1 As String = ""
            Dim tmp2 As String = ""
            Dim cmdcolumn As String = ""
            Dim labelcolumn As String = ""
            Dim firmlabelcolumn As String = ""
            Dim datacolumn As String = ""
            If Axis = "X" Then
                cmdcolumn = "CmdX"
                labelcolumn = "Label"
                firmlabelcolumn = "FirmLabel"
                datacolumn = "DataX"
            Else
                cmdcolumn = "CmdY"
                labelcolumn = "LabelY"
                firmlabelcolumn = "FirmLabelY"
                datacolumn = "DataY"
            End If

            Dim i As Integer = 0
            For i = 0 To dr.Length - 1
                Dim datarows() As DataRow = Nothing
                tmp1 = dr(i).Item(firmlabelcolumn).ToString
                tmp2 = dr(i).Item(datacolumn).ToString '//GoSubのJumpアドレス

                '//FirmLabel(列)=JumpAddress(行)のgoSubを探し、JSR命令セットがある場合　再起呼び出し
                datarows = t.Select(labelcolumn & "='" & tmp2 & "'")
                ' The depth is raised only when some row carries the jump address as its label. A
                ' JSR to a label that does not exist adds no level.
                Dim bFound As Boolean = datarows.Length > 0
                If bFound Then
                    SubCnt = SubCnt + 1
                End If
                ' SubCnt is ByRef and shared with every enclosing call, so once it passes 3 each
                ' caller also leaves its loop.
                If SubCnt > 3 Then
                    Exit For
                End If

                datarows = Nothing
                '//該当するLABLE行
                datarows = t.Select(firmlabelcolumn & "='" & tmp2 & "' And " & cmdcolumn & "='JSR'")
                If datarows.Length > 0 Then
                    ' Recurses into the JSR rows of the called subroutine. A chain that loops back
                    ' on itself still ends, because each found hop raises SubCnt until it passes
                    ' 3.
                    CheckSubLevelProc(Axis, t, datarows, SubCnt)
                End If
                If SubCnt > 3 Then
                    Exit For
                End If
                ' Undoes this hop's increment before the next JSR row at the same level, so
                ' sibling calls are measured from the same depth.
                If bFound Then
                    SubCnt = SubCnt - 1
                End If
            Next

            CheckSubLevelProc = True

        Catch ex As Exception

            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Repetitionレベル数のチェック
    ''' </summary>
    ''' <remarks>　＊L3を越えるRepetitionレベルが存在した場合はエラーとする</remarks>
    Private Function CheckRepLevel(ByVal Axis As String, ByVal t As DataTable) As ErrorInfo
        ' Scans rows top to bottom and keeps a running REP nesting count per firm label. REP adds
        ' one and RED subtracts one; a fourth open REP, or an END or RET reached while a REP is
        ' still open, is an error at that row.
        Dim err As New ErrorInfo
        err.Axis = Axis
        err.No = 0
        err.Row = 0
        err.Col = 0

        Try
            Dim i As Integer = 0
            Dim j As Integer = 0
            Dim FirLbl As String = ""
            Dim FirLbl2 As String = ""
            Dim rtn As String = ""
            Dim rtn2 As String = ""
            Dim CmdStr As String = ""
            Dim LabelIndex As Integer = 0
            Dim cnt As Short = 0
            Dim firmlabelcolumn As String = ""

            If Axis = "X" Then
                CmdStr = "CmdX"
                LabelIndex = 1
                firmlabelcolumn = "FirmLabel"
            Else
                CmdStr = "CmdY"
                LabelIndex = 8
                firmlabelcolumn = "FirmLabelY"
            End If

            ' Seeds the current firm label from row 0, since i is still 0 here. An empty table
            ' makes this read throw, and the catch logs and rethrows it.
            FirLbl = t.Rows(i).Item(firmlabelcolumn).ToString

            For i = 0 To t.Rows.Count - 1
                FirLbl2 = t.Rows(i).Item(firmlabelcolumn).ToString
                rtn = t.Rows(i).Item(CmdStr).ToString
                ' Rows with an empty command are skipped entirely and neither reset nor change the
                ' count.
                If Not rtn Is Nothing AndAlso rtn <> "" Then
                    ' The reset runs before this row's command is counted, so the new firm
                    ' label's count starts from zero on its first row. A blank firm label
                    ' never resets the count.
                    If Not FirLbl2 Is Nothing AndAlso FirLbl2 <> "" AndAlso FirLbl2 <> FirLbl Then
                        FirLbl = FirLbl2
                        cnt = 0
                    End If

                    If rtn = "REP" Then
                        cnt = cnt + 1
                        ' For example, REP, REP, REP inside one firm label gives counts 1, 2, 3. A
                        ' fourth REP before any RED gives 4 and is reported at its own row.
                        If cnt > 3 Then
                            err.No = SharedEnum.InputStatus.RepLevelError '//CHECK_STATUS_TABLE[564] = "Repレベル数はL3までです";
                            err.Row = i
                            err.Col = LabelIndex
                            Exit For
                        End If

                    ElseIf rtn = "RED" Then
                        ' RED is not checked for underflow here, so the count can go negative.
                        cnt = cnt - 1
                    ElseIf rtn = "END" Then
                        ' END with an open REP means the repetition was never closed.
                        If cnt > 0 Then
                            err.No = SharedEnum.InputStatus.RepLevelError '//CHECK_STATUS_TABLE[564] = "Repレベル数はL3までです";
                            err.Row = i
                            err.Col = LabelIndex
                            Exit For
                        End If
                    ElseIf rtn = "RET" Then
                        ' The same rule as END applies to RET: a subroutine may not return with a
                        ' REP still open.
                        If cnt > 0 Then
                            err.No = SharedEnum.InputStatus.RepLevelError '//CHECK_STATUS_TABLE[564] = "Repレベル数はL3までです";
                            err.Row = i
                            err.Col = LabelIndex
                            Exit For
                        End If
                    End If
                End If
            Next

            ' Also catches a REP still open when the table runs out. After every Exit For path cnt
            ' is positive too, so this block rewrites the same code and column.
            If cnt > 0 Then
                err.No = SharedEnum.InputStatus.RepLevelError
                err.Col = LabelIndex
                ' A For loop that runs to completion leaves i at Rows.Count, one past the last
                ' row, so the reported row is clamped to the last real row.
                If i = t.Rows.Count Then
                    err.Row = t.Rows.Count - 1
                Else
                    err.Row = i
                End If
            End If

        Catch ex As Exception

            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try

        Return err
    End Function

    ''' <summary>
    ''' Starts from one row and reads its data column as a label. It adds to RepCnt the REP rows
    ''' found under that firm label and, through the array overload, under the subroutines it calls.
    ''' A blank data value adds nothing.
    ''' </summary>
    Private Function CheckRepLevelProc(ByVal Axis As String, ByVal t As DataTable, ByVal Row As Integer, ByRef RepCnt As Short) As Boolean
        CheckRepLevelProc = False
        Dim dr() As DataRow = Nothing
        Dim cmdcolumn As String = ""
        Dim datacolumn As String = ""
        Dim firmlabelcolumn As String = ""
        Try
            If Axis = "X" Then
                cmdcolumn = "CmdX"
                datacolumn = "DataX"
                firmlabelcolumn = "FirmLabel"
            Else
                cmdcolumn = "CmdY"
                datacolumn = "DataY"
                firmlabelcolumn = "FirmLabelY"
            End If

            Dim strLbl As String = t.Rows(Row).Item(datacolumn).ToString
            If strLbl IsNot Nothing AndAlso strLbl <> "" Then

                dr = t.Select(firmlabelcolumn & "='" & strLbl & "' And " & cmdcolumn & "='JSR'")
                If dr.Length > 0 Then
                    ' Nested calls are counted first, so RepCnt already includes their REPs before
                    ' this label's own REPs are added.
                    CheckRepLevelProc(Axis, t, dr, RepCnt)
                End If

                dr = Nothing
                dr = t.Select(firmlabelcolumn & "='" & strLbl & "' And " & cmdcolumn & "='REP'")
                ' dr.Count and dr.Length give the same number for this array. RepCnt grows by the
                ' number of REP rows, not by nesting depth.
                If dr.Count > 0 Then
                    RepCnt = RepCnt + dr.Length
                End If

            End If

            CheckRepLevelProc = True

        Catch ex As Exception

            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' For each JSR row in dr, follows its jump address depth-first, recursing into that target's
    ''' own JSR rows before adding the target's REP rows to RepCnt. Unlike CheckSubLevelProc, RepCnt
    ''' is never decremented, so it is a running total over the whole call tree.
    ''' </summary>
    Private Function CheckRepLevelProc(ByVal Axis As String, ByVal t As DataTable, ByVal dr() As DataRow, ByRef RepCnt As Short) As Boolean
        CheckRepLevelProc = False

        Try
            Dim tmp1 As String = ""
            Dim tmp2 As String = ""
            Dim datacolumn As String = ""
            Dim cmdcolumn As String = ""
            Dim firmlabelcolumn As String = ""
            Dim datarows() As DataRow = Nothing
            If Axis = "X" Then
                datacolumn = "DataX"
                cmdcolumn = "CmdX"
                firmlabelcolumn = "FirmLabel"
            Else
                datacolumn = "DataY"
                cmdcolumn = "CmdY"
                firmlabelcolumn = "FirmLabelY"
            End If

            Dim i As Integer = 0
            For i = 0 To dr.Length - 1
                tmp1 = dr(i).Item(firmlabelcolumn).ToString
                tmp2 = dr(i).Item(datacolumn).ToString '//GoSubのJumpアドレス

                ' JSR rows with a blank firm label are skipped.
                If tmp1 IsNot Nothing AndAlso tmp1 <> "" Then
                    '//FirmLabel(列)=JumpAddress(行)のgoSubを探し、JSR命令セットがある場合　再起呼び出し
                    datarows = t.Select(firmlabelcolumn & "='" & tmp2 & "' And " & cmdcolumn & "='JSR'")
                    If datarows.Length > 0 Then
                        CheckRepLevelProc(Axis, t, datarows, RepCnt)
                    End If

                    datarows = Nothing
                    '//該当するLABLE行
                    datarows = t.Select(firmlabelcolumn & "='" & tmp2 & "' And " & cmdcolumn & "='REP'")
                    If datarows.Length > 0 Then
                        RepCnt = RepCnt + datarows.Length
                    End If

                    ' Once the running total passes 3, the remaining JSR rows at this level are
                    ' skipped, and each enclosing call stops after its own REP addition.
                    If RepCnt > 3 Then
                        Exit For
                    End If
                End If
            Next

            CheckRepLevelProc = True

        Catch ex As Exception

            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' REPカウント数とREDカウント数が一致しない場合にエラーとする
    ''' </summary>
    Private Function CheckRepRedCount(ByVal Axis As String, ByVal t As DataTable) As ErrorInfo
        ' Compares only totals over the whole axis: the number of REP rows against the number of
        ' RED rows, ignoring order and labels.
        Dim err As New ErrorInfo
        err.Axis = Axis
        err.No = 0
        err.Row = 0
        err.Col = 0

        Try
            Dim CmdStr As String = ""
            Dim dc As Short = 0
            Dim dr() As DataRow = Nothing
            Dim datarows() As DataRow = Nothing
            Dim strlabel As String = ""
            Dim strCount As String = ""
            Dim firmlabelcolumn As String = ""
            Dim CmdCol As Integer = 0
            Dim cmdcolumn As String = ""
            Dim bError As Boolean = False

            If Axis = "X" Then
                cmdcolumn = "CmdX"
                strlabel = "Label"
                firmlabelcolumn = "FirmLabel"
                CmdCol = 0
            Else
                cmdcolumn = "CmdY"
                strlabel = "LabelY"
                firmlabelcolumn = "FirmLabelY"
                CmdCol = 7
            End If

            bError = False

            datarows = t.Select(cmdcolumn & "='REP'")
            dr = t.Select(cmdcolumn & "='RED'")

            ' For example, 3 REP rows and 2 RED rows give a mismatch. This error has no specific
            ' row, so it always points at row 0.
            If datarows.Length <> dr.Length Then
                bError = True
            End If

            If bError Then
                err.No = SharedEnum.InputStatus.RepRedCount_568
                err.Row = 0
                ' CmdCol is the command column in the grid: 0 for X, 7 for Y.
                err.Col = CmdCol
            End If

        Catch ex As Exception

            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try

        Return err
    End Function

    'ラベル単位のREPカウントとREDカウントを計算する
    ''' <summary>
    ''' ラベル毎のREPカウント数とREDカウント数が一致しない場合にエラーとする
    ''' </summary>
    Private Function CheckLabelRepRedCount(ByVal Axis As String, ByVal t As DataTable) As ErrorInfo
        ' Makes two checks in one pass. A per-label check counts REP and RED rows under a firm
        ' label, at the first row where both the label and the firm label change. A running
        ' balance across all rows fails as soon as a RED appears with no earlier unmatched REP.
        Dim err As New ErrorInfo
        err.Axis = Axis
        err.No = 0
        err.Row = 0
        err.Col = 0

        Try
            Dim cnt As Short = 0
            Dim i As Integer = 0
            Dim CmdStr As String = ""
            Dim strLabel As String = ""
            Dim strCount As String = ""
            Dim firmlabelcolumn As String = ""
            Dim CmdCol As Integer = 0
            Dim cmdColumn As String = ""
            Dim bError As Boolean = False
            Dim dr() As DataRow = Nothing
            Dim datarows() As DataRow = Nothing
            Dim labelValue1 As String = ""
            Dim labelValue2 As String = ""
            Dim command As String = ""
            Dim labelcount As Integer

            If Axis = "X" Then
                cmdColumn = "CmdX"
                strLabel = "Label"
                firmlabelcolumn = "FirmLabel"
                CmdCol = 0
            Else
                cmdColumn = "CmdY"
                strLabel = "LabelY"
                firmlabelcolumn = "FirmLabelY"
                CmdCol = 7
            End If

            bError = False
            labelValue1 = ""
            labelValue2 = ""

            For i = 0 To t.Rows.Count - 1
                ' Both values must differ from the remembered ones (AndAlso), so a row that keeps
                ' either its label or its firm label does not start a new check. Both remembered
                ' values start as "", so a first row with a blank label or firm label is not
                ' checked.
                If labelValue1 <> t.Rows(i).Item(strLabel).ToString AndAlso labelValue2 <> t.Rows(i).Item(firmlabelcolumn).ToString Then
                    labelValue1 = t.Rows(i).Item(strLabel).ToString
                    labelValue2 = t.Rows(i).Item(firmlabelcolumn).ToString
                    ' The Select counts every REP and RED in the whole firm label, not just the
                    ' rows from here on.
                    datarows = t.Select(firmlabelcolumn & "='" & labelValue2 & "' And " & cmdColumn & "='REP'")
                    dr = t.Select(firmlabelcolumn & "='" & labelValue2 & "' And " & cmdColumn & "='RED'")
                    ' For example, a firm label with 2 REP and 1 RED rows fails at its first row,
                    ' reported in the command column.
                    If Not datarows.Length = dr.Length Then
                        bError = True
                        Exit For
                    End If
                End If

                ' labelcount is never reset between labels; it starts at 0 by default and carries
                ' across the whole table.
                command = t.Rows(i).Item(cmdColumn).ToString

                If command = "RED" Then
                    labelcount -= 1
                    ' Going below zero means a RED came before any unmatched REP. For example, RED
                    ' then REP fails at the RED row even though the counts match.
                    If labelcount < 0 Then
                        If Axis = "X" Then
                            ' An ordering error is reported in the label column (1 for X, 8 for Y)
                            ' rather than the command column.
                            CmdCol = 1
                        Else
                            CmdCol = 8
                        End If
                        bError = True
                        Exit For
                    End If
                ElseIf command = "REP" Then
                    labelcount += 1
                End If
            Next

            If bError Then
                err.No = SharedEnum.InputStatus.RepRedCount_568
                ' Either Exit For leaves i at the failing row.
                err.Row = i
                err.Col = CmdCol
            End If

        Catch ex As Exception

            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try

        Return err
    End Function

#End Region
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

#Region "フォーム表示 追加　"

    ''' <summary>
    ''' Highlights the X drive-speed label for Value 1 to 4 in cyan and resets the other three to
    ''' the window colour. Any other value, including 0, clears all four.
    ''' </summary>
    Private Sub ShowDriveSpeedXHilight(ByVal Value As Integer)
        '=== Drive Speed Display ===
        Select Case Value
            Case 1
                LblDspSpeed1X.BackColor = Color.Cyan
                LblDspSpeed2X.BackColor = SystemColors.Window
                LblDspSpeed3X.BackColor = SystemColors.Window
                LblDspSpeed4X.BackColor = SystemColors.Window
            Case 2
                LblDspSpeed1X.BackColor = SystemColors.Window
                LblDspSpeed2X.BackColor = Color.Cyan
                LblDspSpeed3X.BackColor = SystemColors.Window
                LblDspSpeed4X.BackColor = SystemColors.Window
            Case 3
                LblDspSpeed1X.BackColor = SystemColors.Window
                LblDspSpeed2X.BackColor = SystemColors.Window
                LblDspSpeed3X.BackColor = Color.Cyan
                LblDspSpeed4X.BackColor = SystemColors.Window
            Case 4
                LblDspSpeed1X.BackColor = SystemColors.Window
                LblDspSpeed2X.BackColor = SystemColors.Window
                LblDspSpeed3X.BackColor = SystemColors.Window
                LblDspSpeed4X.BackColor = Color.Cyan
            ' Out-of-range values leave no label highlighted.
            Case Else
                LblDspSpeed1X.BackColor = SystemColors.Window
                LblDspSpeed2X.BackColor = SystemColors.Window
                LblDspSpeed3X.BackColor = SystemColors.Window
                LblDspSpeed4X.BackColor = SystemColors.Window
        End Select
    End Sub

    ''' <summary>
    ''' Works like the X version, except when Value is outside 1 to 4.
    ''' </summary>
    Private Sub ShowDriveSpeedYHilight(ByVal Value As Integer)
        '=== Drive Speed Display ===
        Select Case Value
            Case 1
                LblDspSpeed1Y.BackColor = Color.Cyan
                LblDspSpeed2Y.BackColor = SystemColors.Window
                LblDspSpeed3Y.BackColor = SystemColors.Window
                LblDspSpeed4Y.BackColor = SystemColors.Window
            Case 2
                LblDspSpeed1Y.BackColor = SystemColors.Window
                LblDspSpeed2Y.BackColor = Color.Cyan
                LblDspSpeed3Y.BackColor = SystemColors.Window
                LblDspSpeed4Y.BackColor = SystemColors.Window
            Case 3
                LblDspSpeed1Y.BackColor = SystemColors.Window
                LblDspSpeed2Y.BackColor = SystemColors.Window
                LblDspSpeed3Y.BackColor = Color.Cyan
                LblDspSpeed4Y.BackColor = SystemColors.Window
            Case 4
                LblDspSpeed1Y.BackColor = SystemColors.Window
                LblDspSpeed2Y.BackColor = SystemColors.Window
                LblDspSpeed3Y.BackColor = SystemColors.Window
                LblDspSpeed4Y.BackColor = Color.Cyan
            Case Else
                ' Outside two-axis mode the Y labels take the control colour instead of the window
                ' colour, so an unused Y axis looks inactive.
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    LblDspSpeed1Y.BackColor = SystemColors.Window
                    LblDspSpeed2Y.BackColor = SystemColors.Window
                    LblDspSpeed3Y.BackColor = SystemColors.Window
                    LblDspSpeed4Y.BackColor = SystemColors.Window
                Else
                    LblDspSpeed1Y.BackColor = System.Drawing.SystemColors.Control
                    LblDspSpeed2Y.BackColor = System.Drawing.SystemColors.Control
                    LblDspSpeed3Y.BackColor = System.Drawing.SystemColors.Control
                    LblDspSpeed4Y.BackColor = System.Drawing.SystemColors.Control
                End If
        End Select
    End Sub

    Private Sub ShowPostTimerXHilight(ByVal Value As Integer)
        ' Value is shifted down by one, so Value 1 to 3 picks timer label 1 to 3. For example,
        ' Value 2 gives case 1 and highlights LblDspTimer2X.
        Select Case (Value - 1)
            Case 0
                LblDspTimer1X.BackColor = Color.Cyan
                LblDspTimer2X.BackColor = SystemColors.Window
                LblDspTimer3X.BackColor = SystemColors.Window
            Case 1
                LblDspTimer1X.BackColor = SystemColors.Window
                LblDspTimer2X.BackColor = Color.Cyan
                LblDspTimer3X.BackColor = SystemColors.Window
            Case 2
                LblDspTimer1X.BackColor = SystemColors.Window
                LblDspTimer2X.BackColor = SystemColors.Window
                LblDspTimer3X.BackColor = Color.Cyan
            Case Else
                LblDspTimer1X.BackColor = SystemColors.Window
                LblDspTimer2X.BackColor = SystemColors.Window
                LblDspTimer3X.BackColor = SystemColors.Window
        End Select
    End Sub

    Private Sub ShowPostTimerYHilight(ByVal Value As Integer)
        Select Case (Value - 1)
            Case 0
                LblDspTimer1Y.BackColor = Color.Cyan
                LblDspTimer2Y.BackColor = SystemColors.Window
                LblDspTimer3Y.BackColor = SystemColors.Window
            Case 1
                LblDspTimer1Y.BackColor = SystemColors.Window
                LblDspTimer2Y.BackColor = Color.Cyan
                LblDspTimer3Y.BackColor = SystemColors.Window
            Case 2
                LblDspTimer1Y.BackColor = SystemColors.Window
                LblDspTimer2Y.BackColor = SystemColors.Window
                LblDspTimer3Y.BackColor = Color.Cyan
            Case Else
                ' As with the Y drive speed labels, the Y timer labels take the control colour
                ' outside two-axis mode.
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    LblDspTimer1Y.BackColor = SystemColors.Window
                    LblDspTimer2Y.BackColor = SystemColors.Window
                    LblDspTimer3Y.BackColor = SystemColors.Window
                Else
                    LblDspTimer1Y.BackColor = System.Drawing.SystemColors.Control
                    LblDspTimer2Y.BackColor = System.Drawing.SystemColors.Control
                    LblDspTimer3Y.BackColor = System.Drawing.SystemColors.Control
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Builds a "PRG SET" command through CreateCommand and stores it in gProgramCommandsX or
    ''' gProgramCommandsY at index mCommandCount, then advances that shared counter. The buffer
    ''' needs a slot at the current index; otherwise the write throws and the counter is left
    ''' unchanged.
    ''' </summary>
    Public Sub ExecuteCommandSet(ByVal Axis As String, ByVal Mode As String, ByVal SumData As Integer)
        Dim Data As SharedEnum.CommandValues
        Dim Cmd As ICreateCommandProgram = New CreateCommand
        Dim strSumData As String = ""
        Dim ret As Integer

        Try
            Data.Mode = "SET" '## MD512シーケンス対応 START
            'セット情報
            Data.Axis1 = Axis
            Data.Command = "PRG SET"

            ' In COMP mode the program data is "COMP" and the checksum is appended; in any other
            ' mode the data is empty.
            If Mode = "COMP" Then
                Data.PrgmData = "COMP"
            Else
                Data.PrgmData = ""
            End If

            If Axis = "X" Then
                If Mode = "COMP" Then
                    ' Convert.ToString with base 16 gives lowercase hex with no leading zeros. For
                    ' example, SumData 255 is appended as " ff".
                    gProgramCommandsX(mCommandCount) = Cmd.CreateCommandProgram(Data) & " " & Convert.ToString(SumData, 16)
                    Console.WriteLine("Cmd:" & gProgramCommandsX(mCommandCount))
                Else
                    ret = PFrmJogStatus.GetUnitSubVersion()

                    ' The " F" suffix is added only when the unit reports a sub-version at or
                    ' above the file-name registration version and the program file name label is
                    ' not empty. gUnitProgramName is updated as a side effect either way.
                    If ret >= SharedEnum.UnitVersionModelType.UnitPrgFileNameRegistrationVersion Then
                        'プログラム名をSET命令に表示
                        gUnitProgramName = LblPrg_FileName.Text()
                        If gUnitProgramName <> "" Then
                            'SET命令にF命令を付加する
                            gProgramCommandsX(mCommandCount) = Cmd.CreateCommandProgram(Data) & " F"
                        Else
                            gProgramCommandsX(mCommandCount) = Cmd.CreateCommandProgram(Data)
                        End If
                    Else
                        gProgramCommandsX(mCommandCount) = Cmd.CreateCommandProgram(Data)
                    End If
                    Console.WriteLine("Cmd:" & gProgramCommandsX(mCommandCount))
                End If
            ElseIf Axis = "Y" Then
                If Mode = "COMP" Then
                    gProgramCommandsY(mCommandCount) = Cmd.CreateCommandProgram(Data) & " " & Convert.ToString(SumData, 16)
                    Console.WriteLine("Cmd:" & gProgramCommandsY(mCommandCount))
                Else
                    ' Y in non-COMP mode never gets the " F" suffix and never reads the unit
                    ' version.
                    gProgramCommandsY(mCommandCount) = Cmd.CreateCommandProgram(Data)
                End If
            End If
            ' Runs for any Axis value, so an axis other than "X" or "Y" stores nothing but still
            ' uses up an index.
            mCommandCount = mCommandCount + 1
            '## MD512シーケンス対応 START
        Catch ex As Exception

            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Sub

#End Region

End Class
