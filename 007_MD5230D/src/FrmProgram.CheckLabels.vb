' Validates a program grid held in a DataTable, one axis per call. "X" selects the CmdX, DataX,
' FirmLabel and Label family of columns, and any other Axis value selects the Y-suffixed family.
' Each check walks the rows from top to bottom and stops at the first offending row. It returns an
' ErrorInfo whose No is an InputStatus code, whose Row is that row's index and whose Col is a
' fixed offset (0, 1 or 2 for X; 7, 8 or 9 for Y); No stays 0 when nothing is found. The checks
' only read the table, most finding related rows through DataTable.Select filters built from cell
' values, and any exception is logged to the console and rethrown.
Option Explicit On

Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

#Region "Program validation"

    ''' <summary>
    ''' Reports NoEndCommand when the X axis has no END at all, or when a row whose FirmLabel starts
    ''' with "P" has no END row carrying that same FirmLabel value. Example: rows 4 to 9 carry
    ''' FirmLabel "P01" and none has CmdX "END", so Row is 4, provided row 4 also has a command.
    ''' </summary>
    Private Function CheckNoEndCommand(Axis As String, t As DataTable) As ErrorInfo
        Dim st As New ErrorInfo With {.Axis = Axis, .No = 0, .Row = 0, .Col = 0}
        Try
            Dim CmdColumn As String = ""
            Dim LabelColumn As String = ""
            Dim startCol As Integer = 0

            If Axis = "X" Then
                CmdColumn = "CmdX"
                LabelColumn = "FirmLabel"
                startCol = 0
                ' Col is assigned before any test, so even a result with No 0 carries Col 0 or 7.
                st.Col = 0
            Else
                CmdColumn = "CmdY"
                LabelColumn = "FirmLabelY"
                startCol = 7
                st.Col = 7
            End If

            ' An empty result only ends the check for X. For Y, a table without END falls through
            ' to the per-label loop, which then flags the first qualifying "P" row instead.
            Dim dr() As DataRow = t.Select(CmdColumn & "='END'")
            If dr.Length = 0 Then
                If Axis = "X" Then
                    st.No = SharedEnum.InputStatus.NoEndCommand
                    st.Row = 0
                    st.Col = startCol
                    ' GoTo jumps to the end of the Try, so the per-label loop is skipped and Row 0
                    ' is returned.
                    GoTo PrgExit
                End If
            End If
            Dim BadRowNo As Boolean = False
            Dim l As String
            Dim strCommand As String
            Dim i As Integer
            For i = 0 To t.Rows.Count - 1
                l = t.Rows(i)(LabelColumn).ToString
                strCommand = t.Rows(i)(CmdColumn).ToString
                ' A row counts only when both its FirmLabel and its command cell are filled.
                ' ToString turns a DBNull cell into an empty string, so blank cells fail this
                ' test.
                If (l IsNot Nothing AndAlso l <> "") And (strCommand IsNot Nothing AndAlso strCommand <> "") Then
                    If l.Substring(0, 1) = "P" Then
                        dr = Nothing
                        ' The filter searches the whole table, so an END above the current row
                        ' also satisfies the block.
                        dr = t.Select(LabelColumn & "='" & l & "'" & " And " & CmdColumn & "='END'")
                        If dr.Length = 0 Then
                            st.No = SharedEnum.InputStatus.NoEndCommand
                            BadRowNo = True
                            Exit For
                        End If
                    End If
                End If
            Next
            ' i still holds the index of the row that caused Exit For. When the loop runs to
            ' completion, Row is left at 0.
            If BadRowNo Then
                st.Row = i
                st.Col = startCol
            End If
PrgExit:
        Catch ex As Exception
            ' Throw without an argument rethrows the same exception with its original stack trace
            ' after the class and method name are logged.
            Console.WriteLine(ex.Message & " " & MyClass.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
        Return st
    End Function

    ''' <summary>
    ''' Checks the prefix of each jump target: JSR must point at a label starting "S", and JMP, IJP
    ''' or PJP at one starting "J". The target is the last three characters of the data cell, so a
    ''' DataX of "ABCS12" yields "S12", which passes for JSR and fails for JMP.
    ''' </summary>
    Private Function CheckJumpCommand(Axis As String, t As DataTable) As ErrorInfo
        Dim st As New ErrorInfo With {.Axis = Axis, .No = 0, .Row = 0, .Col = 0}
        Try
            Dim i As Integer = 0
            Dim l As String = ""
            Dim TargetLabel As String = ""
            Dim strCommand As String = ""
            Dim DataColumn As String = ""
            Dim CmdColumn As String = ""
            Dim startCol As Integer = 0
            Dim statusFlag As Boolean = False
            Dim LabelColumn As String = ""
            If Axis = "X" Then
                DataColumn = "DataX"
                CmdColumn = "CmdX"
                startCol = 2
                LabelColumn = "FirmLabel"
            Else
                DataColumn = "DataY"
                CmdColumn = "CmdY"
                startCol = 9
                LabelColumn = "FirmLabelY"
            End If

            For i = 0 To t.Rows.Count - 1
                l = t.Rows(i)(LabelColumn).ToString
                ' Taken for every row, but only inspected for the four jump commands.
                TargetLabel = VbStrings.Right(t.Rows(i)(DataColumn).ToString, 3)
                strCommand = t.Rows(i)(CmdColumn).ToString
                If (l IsNot Nothing AndAlso l <> "") And (strCommand IsNot Nothing AndAlso strCommand <> "") Then
                    If strCommand = "JSR" Then
                        ' An empty data cell gives an empty TargetLabel, and Substring(0, 1) then
                        ' throws; the catch logs and rethrows rather than returning a status.
                        If TargetLabel.Substring(0, 1) <> "S" Then
                            statusFlag = True
                            Exit For
                        End If
                    ElseIf strCommand = "JMP" OrElse strCommand = "IJP" _
                           OrElse strCommand = "PJP" Then
                        If TargetLabel.Substring(0, 1) <> "J" Then
                            statusFlag = True
                            Exit For
                        End If
                    End If
                End If
            Next

            ' strCommand still holds the command of the row that stopped the loop, so it decides
            ' which of the two codes is returned.
            If statusFlag Then
                If strCommand = "JSR" Then
                    st.No = SharedEnum.InputStatus.SubCommandLabel
                ElseIf strCommand = "JMP" OrElse strCommand = "IJP" _
                       OrElse strCommand = "PJP" Then
                    st.No = SharedEnum.InputStatus.JmpCommandLabel
                End If
                st.Row = i
                st.Col = startCol
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & MyClass.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
        Return st
    End Function

    ''' <summary>
    ''' Reports NoJmpLabel at the first JMP, IJP or PJP row whose three-character target appears in
    ''' no row's Label column. The match is exact and spans the whole table, so a label on the jump
    ''' row itself or above it also satisfies it.
    ''' </summary>
    Private Function CheckExistsJumpLabel(Axis As String, t As DataTable) As ErrorInfo
        Dim st As New ErrorInfo With {.Axis = Axis, .No = 0, .Row = 0, .Col = 0}
        Try
            Dim blFind As Boolean = True
            Dim labelData As String = ""
            Dim strcommand As String = ""
            Dim TargetLabel As String = ""
            Dim CmdColumn As String = ""
            Dim DataColumn As String = ""
            Dim startCol As Integer = 0
            Dim LabelColumn As String = ""
            Dim JumpLabelColumn As String = ""
            If Axis = "X" Then
                CmdColumn = "CmdX"
                DataColumn = "DataX"
                startCol = 2
                LabelColumn = "FirmLabel"
                JumpLabelColumn = "Label"
            Else
                CmdColumn = "CmdY"
                DataColumn = "DataY"
                startCol = 9
                LabelColumn = "FirmLabelY"
                JumpLabelColumn = "LabelY"
            End If

            blFind = True

            Dim i As Integer
            For i = 0 To t.Rows.Count - 1
                labelData = t.Rows(i)(LabelColumn).ToString
                strcommand = t.Rows(i)(CmdColumn).ToString
                If (labelData IsNot Nothing AndAlso labelData <> "") And (strcommand IsNot Nothing AndAlso strcommand <> "") Then
                    If strcommand = "IJP" OrElse strcommand = "PJP" OrElse strcommand = "JMP" Then
                        TargetLabel = VbStrings.Right(t.Rows(i)(DataColumn).ToString, 3)
                        ' A blank data cell yields an empty target, which is passed over rather
                        ' than reported.
                        If TargetLabel IsNot Nothing AndAlso TargetLabel <> "" Then
                            Dim dr() As DataRow = Nothing
                            dr = t.Select(JumpLabelColumn & "='" & TargetLabel & "'")
                            If dr.Count = 0 Then
                                blFind = False
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next

            If Not blFind Then
                st.No = SharedEnum.InputStatus.NoJmpLabel
                st.Row = i
                st.Col = startCol
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & MyClass.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
        Return st
    End Function

    ''' <summary>
    ''' Runs the same scan as CheckExistsJumpLabel, but for JSR rows. Reports NoSubLabel when no
    ''' row's Label or LabelY equals the three-character target, at Col 2 or 9.
    ''' </summary>
    Private Function CheckExistsSubLabel(Axis As String, t As DataTable) As ErrorInfo
        Dim st As New ErrorInfo With {.Axis = Axis, .No = 0, .Row = 0, .Col = 0}
        Try

            Dim blFind As Boolean = True
            Dim labelData As String = ""
            Dim strcommand As String = ""

            Dim CmdColumn As String = ""
            Dim DataColumn As String = ""
            Dim TargetLabel As String = ""
            Dim LabelColumn As String = ""
            Dim startCol As Integer = 0
            Dim visibleCol As String = ""

            If Axis = "X" Then
                CmdColumn = "CmdX"
                DataColumn = "DataX"
                startCol = 2
                LabelColumn = "FirmLabel"
                visibleCol = "Label"
            Else
                CmdColumn = "CmdY"
                DataColumn = "DataY"
                startCol = 9
                LabelColumn = "FirmLabelY"
                visibleCol = "LabelY"
            End If

            blFind = True
            Dim i As Integer
            For i = 0 To t.Rows.Count - 1
                labelData = t.Rows(i)(LabelColumn).ToString
                strcommand = t.Rows(i)(CmdColumn).ToString
                If (labelData IsNot Nothing AndAlso labelData <> "") And (strcommand IsNot Nothing AndAlso strcommand <> "") Then
                    If strcommand = "JSR" Then
                        TargetLabel = VbStrings.Right(t.Rows(i)(DataColumn).ToString, 3)
                        ' A JSR with an empty data cell is passed over here and does not stop the
                        ' scan.
                        If TargetLabel IsNot Nothing AndAlso TargetLabel <> "" Then
                            Dim dr() As DataRow = Nothing
                            dr = t.Select(visibleCol & "='" & TargetLabel & "'")
                            If dr.Count = 0 Then
                                blFind = False
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next

            If Not blFind Then
                st.No = SharedEnum.InputStatus.NoSubLabel
                st.Row = i
                st.Col = startCol
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & MyClass.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
        Return st
    End Function

    ''' <summary>
    ''' Reports LabelDuplicate for the first row whose Label begins with "J" and appears on more
    ''' than one row. Because the scan runs downward, the earlier copy is reported: "J01" on rows 3
    ''' and 8 gives Row 3. Labels with other prefixes are ignored.
    ''' </summary>
    Private Function CheckDuplicateJumpLabel(Axis As String, t As DataTable) As ErrorInfo
        Dim st As New ErrorInfo With {.Axis = Axis, .No = 0, .Row = 0, .Col = 0}
        Try

            Dim blFind As Boolean = False
            Dim labelData As String = ""
            Dim JumpLabelColumn As String = ""
            Dim startCol As Integer = 0
            If Axis = "X" Then
                JumpLabelColumn = "Label"
                startCol = 0
            Else
                JumpLabelColumn = "LabelY"
                startCol = 7
            End If

            Dim i As Integer
            For i = 0 To t.Rows.Count - 1
                labelData = t.Rows(i)(JumpLabelColumn).ToString
                ' AndAlso reaches Substring only after the empty test, so blank labels cannot
                ' throw.
                If labelData IsNot Nothing AndAlso Not labelData = "" AndAlso labelData.Substring(0, 1) = "J" Then
                    Dim dr() As DataRow = Nothing
                    dr = t.Select(JumpLabelColumn & "= '" & labelData & "'")
                    ' The selection includes the current row, so a unique label returns exactly
                    ' one row, and only a count above one is a duplicate.
                    If dr.Length > 1 Then
                        blFind = True
                        Exit For
                    End If
                End If
            Next

            If blFind Then
                st.No = SharedEnum.InputStatus.LabelDuplicate
                st.Row = i
                st.Col = startCol
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & MyClass.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
        Return st
    End Function

    ''' <summary>
    ''' Reports NoPrgmCommand at the first row that has a Label but an empty command cell, with Col
    ''' 1 or 8. The label's prefix is not examined and FirmLabel is not used.
    ''' </summary>
    Private Function CheckNoPrgmCommandLabel(Axis As String, t As DataTable) As ErrorInfo
        Dim st As New ErrorInfo With {.No = 0, .Row = 0, .Col = 0, .Axis = Axis}
        Try
            Dim blFind As Boolean = False
            Dim labelData As String = ""
            Dim strCommand As String = ""
            Dim LabelColumn As String = ""
            Dim CmdColumn As String = ""
            Dim i As Integer
            Dim startCol As Integer = 0
            If Axis = "X" Then
                LabelColumn = "Label"
                CmdColumn = "CmdX"
                startCol = 1
            Else
                LabelColumn = "LabelY"
                CmdColumn = "CmdY"
                startCol = 8
            End If
            For i = 0 To t.Rows.Count - 1
                labelData = t.Rows(i)(LabelColumn).ToString
                If labelData IsNot Nothing AndAlso labelData <> "" Then
                    strCommand = t.Rows(i)(CmdColumn).ToString
                    If strCommand Is Nothing OrElse strCommand = "" Then
                        blFind = True
                        Exit For
                    End If
                End If
            Next

            If blFind Then
                st.Axis = Axis
                st.No = SharedEnum.InputStatus.NoPrgmCommand
                st.Row = i
                st.Col = startCol
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & MyClass.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
        Return st
    End Function

    ''' <summary>
    ''' For each row whose Label starts with "S", walks forward through the rows sharing that row's
    ''' FirmLabel value and requires a RET before any END. Reports EndInSubLabel if END comes first
    ''' and NoRetInSubLabel if the table runs out first. Row is the index of the row holding the S
    ''' label, not of the END.
    ''' </summary>
    Private Function CheckSubRet(Axis As String, t As DataTable) As ErrorInfo
        Dim st As New ErrorInfo With {.Axis = Axis, .No = 0, .Row = 0, .Col = 0}
        Try
            Dim i As Integer = 0
            Dim j As Integer = 0
            Dim sublabel As String = ""
            Dim CmdColumn As String = ""
            Dim blFind As Boolean = False
            Dim blEnd As Boolean = False
            Dim blJumpFind As Boolean = False
            Dim retLabel As String = ""
            Dim SubLabelColumn As String = ""
            Dim SubRowNoColumn As String = ""
            Dim StartCol As Integer = 0
            Dim subRowNo_From As String
            Dim subRowNo_To As String
            If Axis = "X" Then
                CmdColumn = "CmdX"
                SubLabelColumn = "Label"
                SubRowNoColumn = "FirmLabel"
                StartCol = 0
            Else
                CmdColumn = "CmdY"
                SubLabelColumn = "LabelY"
                SubRowNoColumn = "FirmLabelY"
                StartCol = 7
            End If

            For i = 0 To t.Rows.Count - 1
                sublabel = t.Rows(i)(SubLabelColumn).ToString
                If (sublabel IsNot Nothing AndAlso sublabel <> "") AndAlso sublabel.Substring(0, 1) = "S" Then
                    ' FirmLabel groups the rows of one block, and the S row's value is the key the
                    ' inner scan compares against.
                    subRowNo_From = t.Rows(i)(SubRowNoColumn).ToString

                    ' Starts at i so the S row's own command can already be the RET or END. Rows
                    ' with an empty FirmLabel are skipped without ending the scan.
                    For j = i To t.Rows.Count - 1
                        subRowNo_To = t.Rows(j)(SubRowNoColumn).ToString
                        If (subRowNo_To IsNot Nothing AndAlso subRowNo_To <> "") Then
                            If subRowNo_From = subRowNo_To Then
                                If t.Rows(j)(CmdColumn).ToString = "END" Then
                                    blEnd = True
                                    Exit For
                                ElseIf t.Rows(j)(CmdColumn).ToString = "RET" Then
                                    blJumpFind = True
                                    Exit For
                                End If
                            Else
                                ' A row of another block whose FirmLabel starts with "J" or "S" is
                                ' passed over. Any other differing FirmLabel stops the scan and
                                ' counts like a RET. Example: FirmLabel S01 on rows 5 and 6 with
                                ' no RET, then P01 on row 7, sets blJumpFind, and no error is
                                ' raised.
                                If subRowNo_To = "" OrElse subRowNo_From = subRowNo_To OrElse subRowNo_To.Substring(0, 1) = "J" OrElse subRowNo_To.Substring(0, 1) = "S" Then

                                Else
                                    blJumpFind = True
                                    Exit For
                                End If
                            End If
                        End If
                    Next

                    ' A failure exits the outer loop with blEnd and blJumpFind still as the inner
                    ' scan left them, which is what the status selection below reads.
                    If blEnd Or Not blJumpFind Then
                        blFind = True
                        Exit For
                    Else
                        ' Resetting the flag before the next S label keeps an earlier block's RET
                        ' from hiding a missing RET in a later block.
                        If blJumpFind Then blJumpFind = False
                        retLabel = subRowNo_From
                    End If
                End If
            Next

            ' At most one branch applies. blEnd means END came first; otherwise the loop stopped
            ' only because blJumpFind was False.
            If blFind Then
                If blEnd Then
                    st.No = SharedEnum.InputStatus.EndInSubLabel
                    st.Row = i
                    st.Col = StartCol
                ElseIf Not blJumpFind Then
                    st.No = SharedEnum.InputStatus.NoRetInSubLabel
                    st.Row = i
                    st.Col = StartCol
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & MyClass.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
        Return st
    End Function

    ''' <summary>
    ''' For each JMP, IJP or PJP row in a block whose FirmLabel starts with "P" or "S", reports
    ''' NoJmpLabelInMyLabel when the target appears in the JumpLabel column of a row in a different
    ''' block. Example: a P01 row jumping to "J05" fails if an S02 row has JumpLabel J05, even when
    ''' a P01 row has it too.
    ''' </summary>
    Private Function CheckSubLabel(Axis As String, t As DataTable) As ErrorInfo
        Dim st As New ErrorInfo With {.Axis = Axis, .No = 0, .Row = 0, .Col = 0}
        Try
            Dim i As Integer = 0
            Dim j As Integer = 0
            Dim SubLabelColumn As String = ""
            Dim CmdColumn As String = ""
            Dim DataColumn As String = ""
            Dim commandData As String = ""
            Dim subroutinLabel As String = ""
            Dim rowData As String = ""
            Dim blFind As Boolean = False
            Dim startCol As Integer = 0
            Dim VisibleColumn As String = ""

            If Axis = "X" Then
                SubLabelColumn = "JumpLabel"
                CmdColumn = "CmdX"
                DataColumn = "DataX"
                startCol = 2
                VisibleColumn = "FirmLabel"
            Else
                SubLabelColumn = "JumpLabelY"
                CmdColumn = "CmdY"
                DataColumn = "DataY"
                startCol = 9
                VisibleColumn = "FirmLabelY"
            End If
            blFind = False

            For i = 0 To t.Rows.Count - 1
                rowData = t.Rows(i)(VisibleColumn).ToString
                commandData = t.Rows(i)(CmdColumn).ToString
                ' The command cell need not be filled here; only the FirmLabel prefix and the jump
                ' command decide whether the row is examined.
                If (rowData IsNot Nothing AndAlso rowData <> "") Then
                    If rowData.Substring(0, 1) = "P" OrElse rowData.Substring(0, 1) = "S" Then
                        If commandData = "IJP" OrElse commandData = "PJP" OrElse commandData = "JMP" Then
                            subroutinLabel = VbStrings.Right(t.Rows(i)(DataColumn).ToString, 3)
                            Dim dr() As DataRow = Nothing
                            ' The first condition excludes every row of the jumping block, so a
                            ' target inside the same block never counts.
                            dr = t.Select(VisibleColumn & "<>'" & rowData & "' And " & SubLabelColumn & "= '" & subroutinLabel & "'")
                            If dr.Count > 0 Then
                                blFind = True
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next
            ' Row is the jumping row, not the row in the other block that holds the matching
            ' label.
            If blFind Then
                st.No = SharedEnum.InputStatus.NoJmpLabelInMyLabel
                st.Row = i
                st.Col = startCol
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & MyClass.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
        Return st
    End Function

    ''' <summary>
    ''' Reports LabelDuplicate for the first row that has a Label and belongs to a block whose
    ''' FirmLabel starts with "P" or "S", when that Label value appears on more than one row. Col is
    ''' 0 or 7.
    ''' </summary>
    Private Function CheckDuplicalteSubPrgmLabel(Axis As String, t As DataTable) As ErrorInfo
        Dim st As New ErrorInfo With {.Axis = Axis, .No = 0, .Row = 0, .Col = 0}
        Try

            Dim k As Integer = 0
            Dim j As Integer = 0
            Dim labelData As String = ""
            Dim rowData As String = ""
            Dim blFind As Boolean = False

            Dim CmdColumn As String = ""
            Dim startCol As Integer = 0
            Dim LabelColumn As String = ""
            Dim VisibleRowNoColumn As String = ""
            Dim RowNoColumn As String = ""

            If Axis = "X" Then
                CmdColumn = "CmdX"
                startCol = 0
                LabelColumn = "Label"
                VisibleRowNoColumn = "FirmLabel"
                RowNoColumn = "LabelRowNo"
            Else
                CmdColumn = "CmdY"
                startCol = 7
                LabelColumn = "LabelY"
                VisibleRowNoColumn = "FirmLabelY"
                RowNoColumn = "LabelRowNoY"
            End If

            blFind = False
            For k = 0 To t.Rows.Count - 1
                labelData = t.Rows(k)(LabelColumn).ToString
                rowData = t.Rows(k)(VisibleRowNoColumn).ToString
                If (labelData IsNot Nothing AndAlso Not labelData = "") AndAlso
                        (rowData IsNot Nothing AndAlso rowData <> "") AndAlso
                        (rowData.Substring(0, 1) = "P" OrElse rowData.Substring(0, 1) = "S") Then

                    ' The count spans the whole table and any label prefix, so a copy in a block
                    ' of any prefix makes it a duplicate. A repeated "J" label in a P or S block
                    ' is therefore also reported by CheckDuplicateJumpLabel.
                    Dim dr() As DataRow = t.Select(LabelColumn & "='" & labelData & "'")
                    If dr.Length > 1 Then
                        blFind = True
                        Exit For
                    End If
                End If
            Next

            ' k holds the first qualifying row with a repeated label, so the earlier of the two
            ' copies is reported.
            If blFind Then
                st.No = SharedEnum.InputStatus.LabelDuplicate
                st.Row = k
                st.Col = startCol
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & MyClass.[GetType]().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
        Return st
    End Function
#End Region

End Class
