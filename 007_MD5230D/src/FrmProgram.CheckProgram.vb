' Checks the program grid DgvProgram for errors and copies its rows out as string arrays.
' CheckProgram runs up to three checks in turn, CheckInterpolation (TwoAxes mode only),
' CheckInputItem and CheckInputRelated, and stops at the first one that returns a nonzero error
' number. Each check returns an ErrorInfo holding the error number, the axis, the cell's row and
' column, and the range bounds. CheckProgram formats the bounds for that axis, shows the message
' and moves the grid selection to the faulty cell. Every routine writes an exception to the
' console with the class and method name and then rethrows it.
Option Strict Off
Option Explicit On

Imports System
Imports System.Collections
Imports System.Linq
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Text
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.IO
Imports System.Reflection

Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

#Region "Private routines"

#Region "File operation related"

    ''' <summary>
    ''' 全てのDgvProgramの行内容の取得
    ''' </summary>
    Private Function SaveDgvState() As ArrayList
        ' Holds one String() per grid row, in grid order, blank rows included; a grid with no rows
        ' gives an empty list.
        Dim DgvStateArray As New ArrayList

        Try
            Dim Row As Integer = 0


            ' Each row's width depends on gExecMode at the time of the call, so every array in the
            ' list has the same length, 7 or 14.
            For Row = 0 To DgvProgram.RowCount - 1
                Dim ColumnData As String() = GetDgvRowToArray(Row)

                DgvStateArray.Add(ColumnData)
            Next

            Return DgvStateArray

        Catch ex As Exception
            ' The message is only logged here; the rethrow keeps the original exception and stack
            ' for the caller.
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 指定された行をArray(String)に変換する。
    ''' </summary>
    ''' <param name="Row"></param>
    ''' <remarks>全てのプログラム内容はString</remarks>
    Private Function GetDgvRowToArray(ByVal Row As Integer) As String()
        ' Option Strict Off lets the Object cell values convert to String implicitly; an empty
        ' cell whose Value is Nothing gives Nothing in the array.
        Dim ColumnData As String()
        Try
            ' AnAxis mode stores 7 columns per row. The other mode stores 14 columns, covering both X
            ' and Y.
            If gExecMode = SharedEnum.ExecMode.AnAxis Then
                ' Cells are read by fixed index, so the grid must have at least 7 columns here and
                ' 14 in the other branch, or the indexer throws and the exception is rethrown.
                ColumnData = New String() {DgvProgram.Item(0, Row).Value, _
                                           DgvProgram.Item(1, Row).Value, _
                                           DgvProgram.Item(2, Row).Value, _
                                           DgvProgram.Item(3, Row).Value, _
                                           DgvProgram.Item(4, Row).Value, _
                                           DgvProgram.Item(5, Row).Value, _
                                           DgvProgram.Item(6, Row).Value _
                                            }
            Else
                ColumnData = New String() {DgvProgram.Item(0, Row).Value, _
                                           DgvProgram.Item(1, Row).Value, _
                                           DgvProgram.Item(2, Row).Value, _
                                           DgvProgram.Item(3, Row).Value, _
                                           DgvProgram.Item(4, Row).Value, _
                                           DgvProgram.Item(5, Row).Value, _
                                           DgvProgram.Item(6, Row).Value, _
                                           DgvProgram.Item(7, Row).Value, _
                                           DgvProgram.Item(8, Row).Value, _
                                           DgvProgram.Item(9, Row).Value, _
                                           DgvProgram.Item(10, Row).Value, _
                                           DgvProgram.Item(11, Row).Value, _
                                           DgvProgram.Item(12, Row).Value, _
                                           DgvProgram.Item(13, Row).Value _
                                           }
            End If

            Return ColumnData

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Function
#End Region

#Region "Draw program related"
    ''' <summary>
    ''' Check the program  of movement.
    ''' </summary>
    ''' <param name="Mode">0:Unsent 1:Send</param>
    ''' <returns>ErrorNo</returns>
    Public Function CheckProgram(ByVal Mode As Integer) As Integer
        ' The port object is created only to get the position display formats and is disposed in
        ' Finally.
        Dim myComPort As New ComPort
        Dim ret As ErrorInfo

        ' The wait cursor is reset in Finally, so it is restored even when a check throws.
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim DispFormat As String
            Dim PopUpText As String
            Dim MaxText As String = ""
            Dim MinText As String = ""

            ' The order matters: interpolation pairing (TwoAxes mode only), then single-cell items,
            ' then related items. Each later check runs only if the earlier ones returned 0.
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                ' Returns 510 for a mismatched or wrongly followed interpolation command; a
                ' nonzero result here skips both later checks.
                ret = CheckInterpolation()
            Else
                ' Outside TwoAxes mode there is no pairing check, and the X display format is used.
                ret.No = 0
                ret.Axis = "X"
            End If

            If ret.No = 0 Then
                ret = CheckInputItem()
                If ret.No = 0 Then
                    ret = CheckInputRelated()
                End If
            End If

            If ret.No = 0 Then
                ' On success a popup appears only in Check mode; in any other mode the call
                ' returns 0 without showing anything.
                If Mode = SharedEnum.ProgramCheckMode.Check Then
                    PopUpText = PoPUpJpnEngNameTable.GetPopUpMsg(SharedEnum.InputStatus.ProgramCheckOK)
                    MessageBox.Show(PopUpText, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.None)
                End If
            Else
                ' The failing axis chooses the format used for the bounds; any axis value other
                ' than "Y" uses the X format.
                If ret.Axis = "X" Then
                    DispFormat = myComPort.GetDispPositionFormat("X")
                ElseIf ret.Axis = "Y" Then
                    DispFormat = myComPort.GetDispPositionFormat("Y")
                Else
                    DispFormat = myComPort.GetDispPositionFormat("X")
                End If

                ' CheckInterpolation always leaves both bounds at 0, and CheckInputItem fills them
                ' only after a data-range failure, so other errors show 0 in the chosen format.
                MaxText = ret.MaxValue.ToString(DispFormat)
                MinText = ret.MinValue.ToString(DispFormat)

                ' The minimum text is passed before the maximum text.
                mMessage.ShowMessageBox(ret.No, MinText, MaxText)
                DgvProgram.ClearSelection()
                ' Selects the cell named by the error and makes it current, so the user lands on
                ' it. For example, X command LNI with Y command CEN on row 4 gives Row 4, Col 8,
                ' which selects the Y command cell.
                DgvProgram.Item(ret.Col, ret.Row).Selected = True
                DgvProgram.CurrentCell = DgvProgram.Item(ret.Col, ret.Row)
                DgvProgram.Focus()
            End If


        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
            Throw
        Finally
            Me.Cursor = Cursors.Default
            If Not (myComPort Is Nothing) Then
                myComPort.Dispose()
            End If
            ' The result is set in Finally, but if an exception was caught the Throw still sends
            ' it to the caller.
            CheckProgram = ret.No

        End Try
        Return CheckProgram
    End Function


    ''' <summary>
    ''' チェック一項目
    ''' Interpolation
    ''' </summary>
    ''' <returns>0 :Success 
    ''' 
    ''' 510:Failure</returns>
    Private Function CheckInterpolation() As ErrorInfo
        ' The scan covers fixed rows 0 to 999, so the grid must have at least 1000 rows. Column 1
        ' holds the X command and column 8 the Y command.
        Dim Row As Integer = 0
        Dim Col As Integer = 0
        Dim myCheckItem As New CheckItem
        Dim NextCmd As String = ""
        Dim Cmd As String = ""
        Dim No As Integer = 0
        Dim Axis As String = "X"
        Dim ret As ErrorInfo

        Try
            Col = 0
            For Row = 0 To 999
                ' A cell whose Value is Nothing converts to Nothing, which equals "" in VB string
                ' comparison, so empty cells count as blank.
                Cmd = DgvProgram.Item(1, Row).Value

                ' A row with a blank X command is skipped without looking at its Y command.
                If Cmd = "" Then Continue For

                '直線イ補間
                If Cmd = "ABB" OrElse Cmd = "ICB" OrElse Cmd = "HMB" Then
                    ' Linear interpolation commands need the same command on the Y side; otherwise
                    ' error 510 points at the Y command cell.
                    If Cmd <> DgvProgram.Item(8, Row).Value Then
                        No = 510
                        Col = 8
                        Axis = "Y"
                        Exit For
                    End If
                End If

                '円弧イ補間
                If Cmd = "LNI" OrElse Cmd = "CEN" OrElse Cmd = "CWI" OrElse Cmd = "CCW" Then
                    ' The comparison is case-sensitive, so the Y command must match exactly.
                    If Cmd <> DgvProgram.Item(8, Row).Value Then
                        No = 510
                        Col = 8
                        Axis = "Y"
                        Exit For
                    Else
                        ' The last row has no next row to check, so a matched arc command there is
                        ' accepted and the scan ends.
                        If Row = 999 Then
                            No = 0
                            Col = 0
                            Exit For
                        Else
                            ' The next row's X command must be one of the listed commands.
                            ' Anything else, a blank cell included, is error 510 on that row. For
                            ' example, CEN/CEN on row 10 followed by ABS on row 11 gives No 510,
                            ' Row 11, Col 1, axis X.
                            NextCmd = DgvProgram.Item(1, Row + 1).Value
                            If NextCmd = "IJP" OrElse NextCmd = "PJP" OrElse _
                                NextCmd = "JMP" OrElse NextCmd = "JSR" OrElse _
                                NextCmd = "RET" OrElse NextCmd = "REP" OrElse _
                                NextCmd = "RED" OrElse NextCmd = "END" OrElse _
                                NextCmd = "NOP" OrElse NextCmd = "TIM" OrElse _
                                NextCmd = "WTE" OrElse NextCmd = "WTP" OrElse _
                                NextCmd = "PAS" OrElse NextCmd = "OUT" OrElse _
                                NextCmd = "OTP" OrElse NextCmd = "LNI" OrElse _
                                NextCmd = "CEN" OrElse NextCmd = "CWI" OrElse _
                                NextCmd = "CCW" Then
                            Else
                                No = 510
                                ' Changing the loop variable is harmless here because Exit For
                                ' follows at once; it makes Row point at the offending next row.
                                Row = Row + 1
                                Col = 1
                                Axis = "X"
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
            Throw
        Finally
            If Not (myCheckItem Is Nothing) Then myCheckItem.Dispose()
            ' When the scan finds no error, the loop leaves Row at 1000. CheckProgram uses Row and
            ' Col only when No is nonzero.
            ret.Axis = Axis
            ret.No = No
            ret.Row = Row
            ret.Col = Col
            ' This check has no value range, so both bounds are 0.
            ret.MaxValue = 0
            ret.MinValue = 0

            CheckInterpolation = ret
        End Try

        Return CheckInterpolation
    End Function

    ''' <summary>
    ''' チェック一項目
    ''' Unit
    ''' </summary>
    ''' <returns>0 :Success 
    ''' 
    ''' 上記以外:Failure</returns>
    Private Function CheckInputItem() As ErrorInfo
        ' The scan goes row by row and column by column, and the first nonzero code stops both
        ' loops. Row and Col are left on the offending cell and passed back in Finally.
        Dim No As Integer = 0
        Dim myCheckItem As New CheckItem
        Dim Data As String = ""
        Dim Row As Integer = 0, Col As Integer = 0, LimitCol As Integer = 0
        Dim Axis As String
        Dim ret As ErrorInfo

        Dim XMinimum As Double = 0
        Dim XMaximum As Double = 0

        Dim YMinimum As Double = 0
        Dim YMaximum As Double = 0

        Dim Minimum As Double = 0
        Dim Maximum As Double = 0

        ' The X limit of 5 covers columns 0 to 5 and the Y limit of 12 covers columns 7 to 12.
        ' Columns 6 and 13 are not in the blank-command check and have no Case below.
        Const xLimitStep As Integer = 5      'Limit Step Max
        Const yLimitStep As Integer = 12     'Limit Step Max

        Axis = "X"

        Try
            Row = 0
            Do While Row <= 999
                Data = DgvProgram.Item(1, Row).Value
                ' A blank X command with anything in columns 0 to 5 gives error 550, reported on
                ' the command cell (column 1) whatever column held the data.
                If Data = "" Then
                    For LimitCol = 0 To xLimitStep
                        Data = DgvProgram.Item(LimitCol, Row).Value
                        If Data <> "" Then
                            No = 550
                            Col = 1
                            Axis = "X"
                            Exit Do
                        End If
                    Next
                End If

                ' The Y-side blank-command check applies only in TwoAxes mode, where the grid carries
                ' the Y columns 7 to 12.
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    ' The Y side works the same way: a blank column 8 with data in columns 7 to 12
                    ' gives 550 on column 8.
                    Data = DgvProgram.Item(8, Row).Value
                    If Data = "" Then
                        For LimitCol = 7 To yLimitStep
                            Data = DgvProgram.Item(LimitCol, Row).Value
                            If Data <> "" Then
                                No = 550
                                Col = 8
                                Axis = "Y"
                                Exit Do
                            End If
                        Next
                    End If
                End If

                ' The loop runs over the grid's actual column count. With only the 7 AnAxis
                ' columns, the Y cases 7 to 12 are never reached.
                For Col = 0 To DgvProgram.Columns.Count - 1
                    Data = DgvProgram.Item(Col, Row).Value
                    Select Case Col
                        Case 0
                            No = CheckInputItemLavel(Data)
                            Axis = "X"
                        Case 1
                            No = CheckInputItemCommand(Data)
                            Axis = "X"
                        Case 2
                            ' The same method is called twice with different Mode values: the
                            ' Error1 result is taken as the lower bound and the Error2 result as
                            ' the upper bound for this row's X command.
                            myCheckItem.Mode = SharedEnum.RangeErrorMode.Error1
                            myCheckItem.Command = DgvProgram.Item(1, Row).Value
                            myCheckItem.Axis = "X"
                            XMinimum = myCheckItem.GetCheckMaxValue()
                            myCheckItem.Mode = SharedEnum.RangeErrorMode.Error2
                            myCheckItem.Command = DgvProgram.Item(1, Row).Value
                            myCheckItem.Axis = "X"
                            XMaximum = myCheckItem.GetCheckMaxValue()
                            No = CheckInputItemData("X", DgvProgram.Item(1, Row).Value, Data, XMinimum, XMaximum)
                            ' The bounds are kept only on failure, for CheckProgram to show in the
                            ' message.
                            If No <> 0 Then
                                Maximum = XMaximum
                                Minimum = XMinimum
                            End If
                            Axis = "X"
                        Case 3
                            No = CheckInputItemSpeed("X", DgvProgram.Item(1, Row).Value, Data)
                            Axis = "X"
                        Case 4
                            No = CheckInputItemTimer("X", DgvProgram.Item(1, Row).Value, Data)
                            Axis = "X"
                        Case 5
                            No = CheckInputItemEndP("X", DgvProgram.Item(1, Row).Value, Data)
                            Axis = "X"
                        Case 7
                            No = CheckInputItemLavel(Data)
                            Axis = "Y"
                        Case 8
                            No = CheckInputItemCommand(Data)
                            Axis = "Y"
                        Case 9
                            ' The Y bounds are computed the same way from the column 8 command.
                            myCheckItem.Mode = SharedEnum.RangeErrorMode.Error1
                            myCheckItem.Command = DgvProgram.Item(8, Row).Value
                            myCheckItem.Axis = "Y"
                            YMinimum = myCheckItem.GetCheckMaxValue()
                            myCheckItem.Mode = SharedEnum.RangeErrorMode.Error2
                            myCheckItem.Command = DgvProgram.Item(8, Row).Value
                            myCheckItem.Axis = "Y"
                            YMaximum = myCheckItem.GetCheckMaxValue()
                            No = CheckInputItemData("Y", DgvProgram.Item(8, Row).Value, Data, YMinimum, YMaximum)
                            If No <> 0 Then
                                Maximum = YMaximum
                                Minimum = YMinimum

                            End If
                            Axis = "Y"
                        Case 10
                            No = CheckInputItemSpeed("Y", DgvProgram.Item(8, Row).Value, Data)
                            Axis = "Y"
                        Case 11
                            No = CheckInputItemTimer("Y", DgvProgram.Item(8, Row).Value, Data)
                            Axis = "Y"
                        Case 12
                            No = CheckInputItemEndP("Y", DgvProgram.Item(8, Row).Value, Data)
                            Axis = "Y"
                    End Select
                    ' Stops at the first failing column so that Col still names it; a later column
                    ' would overwrite No.
                    If No <> 0 Then
                        Exit For
                    End If
                Next
                ' Leaves the row loop with Row still on the failing row; Row + 1 below is reached
                ' only when the row passed.
                If No <> 0 Then
                    Exit Do
                End If
                Row = Row + 1
            Loop

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
            Throw
        Finally
            ' On success the Do loop ends with Row at 1000, and the bounds stay at 0.
            If Not myCheckItem Is Nothing Then myCheckItem.Dispose()
            ret.Axis = Axis
            ret.No = No
            ret.Row = Row
            ret.Col = Col
            ret.MaxValue = Maximum
            ret.MinValue = Minimum

            CheckInputItem = ret
        End Try
        Return CheckInputItem
    End Function

    ''' <summary>
    ''' Runs four label checks on one CheckItem in a fixed order: category, program label, jump
    ''' label, subroutine label. Each runs only while the result is still 0, so the first nonzero
    ''' code is returned.
    ''' </summary>
    Private Function CheckInputItemLavel(ByVal Data As String) As Integer
        Dim ret As Integer = 0
        Dim myCheckItem As New CheckItem

        Try
            myCheckItem.Value = Data

            ret = myCheckItem.CheckInputItemLabelCaregory

            If ret = 0 Then ret = myCheckItem.CheckInputItemPrgLabel()

            If ret = 0 Then ret = myCheckItem.CheckInputItemJmpLabel

            If ret = 0 Then ret = myCheckItem.CheckInputItemSubLabel

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
            Throw
        Finally
            CheckInputItemLavel = ret
            ' The CheckItem is disposed in Finally, after the result is stored, so it is released
            ' even when a check throws.
            myCheckItem.Dispose()

        End Try
        Return CheckInputItemLavel
    End Function

    ''' <summary>
    ''' Returns 0 for an accepted or blank command and 501 for anything else.
    ''' </summary>
    Private Function CheckInputItemCommand(ByVal Data As String) As Integer
        Dim ret As Integer = 0

        Try
            ' Nothing is treated as blank, and upper-casing makes the match case-insensitive, so
            ' "abs" passes as ABS.
            If Data Is Nothing Then
                Data = ""
            Else
                Data = Data.ToUpper
            End If

            ' AnAxis mode accepts a smaller set. Interpolation commands (ABB, ICB, HMB, LNI, CEN,
            ' CWI, CCW) and RNY and WTY are accepted only in the other mode.
            If gExecMode = SharedEnum.ExecMode.AnAxis Then
                ' An empty or whitespace-only entry passes through the Trim test; rows with a
                ' blank command but other data are caught by the 550 check in CheckInputItem.
                If Data = "ABS" OrElse Data = "INC" OrElse _
                   Data = "ABA" OrElse Data = "ICA" OrElse _
                   Data = "CNT" OrElse Data = "SST" OrElse _
                   Data = "IST" OrElse Data = "HOM" OrElse _
                   Data = "OUT" OrElse Data = "OTP" OrElse _
                   Data = "IJP" OrElse Data = "PJP" OrElse _
                   Data = "JMP" OrElse Data = "JSR" OrElse _
                   Data = "RET" OrElse Data = "REP" OrElse _
                   Data = "RED" OrElse Data = "END" OrElse _
                   Data = "NOP" OrElse Data = "TIM" OrElse _
                   Data = "SPD" OrElse Data = "POS" OrElse _
                   Data = "SSP" OrElse Data = "PST" OrElse _
                   Data = "WTE" OrElse Data = "WTP" OrElse _
                   Data = "PAS" OrElse _
                   Data.Trim = "" Then
                Else
                    ret = 501
                End If
            Else
                ' This mode's set is the AnAxis set plus ABB, ICB, HMB, LNI, CEN, CWI, CCW, RNY
                ' and WTY.
                If Data = "ABS" OrElse Data = "INC" OrElse _
                  Data = "ABB" OrElse Data = "ICB" OrElse Data = "HMB" OrElse _
                  Data = "ABA" OrElse Data = "ICA" OrElse _
                  Data = "CNT" OrElse Data = "SST" OrElse _
                  Data = "IST" OrElse Data = "HOM" OrElse _
                  Data = "OUT" OrElse Data = "OTP" OrElse _
                  Data = "IJP" OrElse Data = "PJP" OrElse _
                  Data = "JMP" OrElse Data = "JSR" OrElse _
                  Data = "RET" OrElse Data = "REP" OrElse _
                  Data = "RED" OrElse Data = "END" OrElse _
                  Data = "NOP" OrElse Data = "TIM" OrElse _
                  Data = "SPD" OrElse Data = "POS" OrElse _
                  Data = "LNI" OrElse Data = "CEN" OrElse _
                  Data = "CWI" OrElse Data = "CCW" OrElse _
                  Data = "SSP" OrElse Data = "PST" OrElse _
                  Data = "WTE" OrElse Data = "WTP" OrElse _
                   Data = "RNY" OrElse Data = "WTY" OrElse _
                  Data = "PAS" OrElse _
                  Data.Trim = "" Then
                Else
                    ret = 501
                End If
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & MethodBase.GetCurrentMethod().Name)
            Throw
        Finally
            ' The result is set in Finally; an exception still reaches the caller through the
            ' rethrow.
            CheckInputItemCommand = ret
        End Try
        Return CheckInputItemCommand
    End Function


#End Region


#End Region
End Class
