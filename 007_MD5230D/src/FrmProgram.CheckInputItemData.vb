' Checks the program editor's grid before it is used, in two stages. The single-cell checks take
' one cell's text for a given command and pass it to a CheckItem, which is given Axis and Value
' and then called in a chain; each call runs only while the result is still 0, so the first
' failing check decides the error number. The cross-row check first copies the grid into a
' DataTable with CreateCheckTable, which adds derived label and row-number columns. It then runs a
' fixed sequence of table checks, X before Y for each kind. Y-axis checks and columns exist only
' when gExecMode is TwoAxes.
Option Explicit On


Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

#Region "チェック内容"

#Region "チェック"
    ''' <summary>
    ''' Validates the Data cell of one row for the given command and returns 0 or an error number.
    ''' Min and max limits are used only by commands whose position check takes them. A command not
    ''' listed falls out of the Select with 0, so it is accepted unchecked.
    ''' </summary>
    Private Function CheckInputItemData(Axis As String, Command As String, Data As String, MinValue As Double, MaxValue As Double) As Integer

        ' This is the single result variable; the Finally block copies it to the return value, so
        ' every exit path returns whatever it holds last.
        Dim ErrorNo = 0
        ' CheckItem carries the state that each check reads: Value is the text being checked and
        ' Axis is the axis. The multi-part commands below first check the whole Data, then
        ' overwrite Value with each part before the next check, so the order of these assignments
        ' and calls matters.
        Dim Chk As New CheckItem
        Chk.Value = Data
        Chk.Axis = Axis

        Try
            Select Case Command
                ' For plain numeric commands the mandatory-numeric check must pass before the
                ' range check runs. Otherwise the range check would see empty or non-numeric text.
                Case "ABS", "INC", "ABB", "ICB"
                    ErrorNo = Chk.CheckInputItemMandatoryNumeric("")
                    If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemPosition(2, MinValue, MaxValue)

                Case "ABA", "ICA"
                    ErrorNo = Chk.CheckInputItemMandatoryNumeric("")
                    If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemPosition(2, MinValue, MaxValue)

                Case "CNT"
                    ErrorNo = Chk.CheckInputItemMandatoryString
                    If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemDirection

                ' These commands have no Data check; the jump goes past the Select, so ErrorNo
                ' stays 0.
                Case "SST", "IST"
                    GoTo NextCheck

                ' OUT data is two fields joined by " ; ". The code assumes one character (a space)
                ' on each side of the separator: it takes the text up to two characters before the
                ' ';' and the text starting two characters after it. For example, "HGH.L1 ;
                ' OFF.L3" has ';' at index 7, which gives Substring(0, 6) = "HGH.L1" and
                ' Substring(9) = "OFF.L3".
                Case "OUT"    'OUT HGH.L1 ; OFF.L3
                    Dim SepPos As Integer
                    Dim OutSignalValue As String = ""
                    Dim OnOffLevelValue As String = ""
                    ' Empty Data skips the split. The mandatory-string check below, which still
                    ' sees the whole Data, then reports the empty cell instead of a split error.
                    If Not Data = "" Then
                        SepPos = Data.IndexOf(";")
                        If SepPos = -1 Then ErrorNo = SharedEnum.InputStatus.MandatoryStringError : Exit Function
                        OutSignalValue = Data.Substring(0, SepPos - 1)
                        OnOffLevelValue = Data.Substring(SepPos + 2)
                    End If
                    ' The check runs on the full Data first. Only after it passes is Value
                    ' replaced by each part for the signal and level checks.
                    ErrorNo = Chk.CheckInputItemMandatoryString
                    If ErrorNo = 0 Then
                        Chk.Value = OutSignalValue
                        ErrorNo = Chk.CheckInputItemOutSignal
                    End If
                    If ErrorNo = 0 Then
                        Chk.Value = OnOffLevelValue
                        ErrorNo = Chk.CheckInputItemOnOffLevel
                    End If

                ' OTP uses the same " ; " split as OUT. The part after the separator is an output
                ' time, so it must pass a numeric check and then a pulse-width check.
                Case "OTP"
                    Dim SepPos As Integer
                    Dim OutSignalValue As String = ""
                    Dim OutputTime As String = ""
                    If Not Data = "" Then
                        SepPos = Data.IndexOf(";")
                        If SepPos = -1 Then ErrorNo = SharedEnum.InputStatus.MandatoryStringError : Exit Function
                        OutSignalValue = Data.Substring(0, SepPos - 1)
                        OutputTime = Data.Substring(SepPos + 2)
                    End If
                    ErrorNo = Chk.CheckInputItemMandatoryString
                    If ErrorNo = 0 Then
                        Chk.Value = OutSignalValue
                        ErrorNo = Chk.CheckInputItemOutSignal
                    End If
                    If ErrorNo = 0 Then
                        Chk.Value = OutputTime
                        ErrorNo = Chk.CheckInputItemMandatoryNumeric("")
                    End If
                    ' This runs on the same Value, the output time, that the numeric check just
                    ' accepted.
                    If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemPulseWidth

                ' IJP data needs two separators, in the form "signal ; level ; jump". For "IN00 ;
                ' LOW ; JMP001" the first ';' is at index 5 and the second at 11. That gives
                ' InputSignalValue = Substring(0, 4) = "IN00", HighLowLevelValue = Substring(7, 11
                ' - 5 - 3) = "LOW" and JumpDestValue = Substring(13) = "JMP001".
                Case "IJP"    'IJP LL.IN00 LOW L5.00 ; JMPNUM
                    Dim SepPos As Integer
                    Dim SepPos2 As Integer
                    Dim InputSignalValue As String = ""
                    Dim HighLowLevelValue As String = ""
                    Dim JumpDestValue As String = ""
                    If Not Data = "" Then
                        SepPos = Data.IndexOf(";")
                        If SepPos = -1 Then ErrorNo = SharedEnum.InputStatus.MandatoryStringError : Exit Function
                        InputSignalValue = Data.Substring(0, SepPos - 1)
                        ' The search for the second separator starts one past the first, so the
                        ' same ';' cannot be found twice.
                        SepPos2 = Data.IndexOf(";", SepPos + 1)
                        If SepPos2 = -1 Then ErrorNo = SharedEnum.InputStatus.MandatoryStringError : Exit Function
                        HighLowLevelValue = Data.Substring(SepPos + 2, SepPos2 - SepPos - 3)
                        JumpDestValue = Data.Substring(SepPos2 + 2)
                    End If
                    ErrorNo = Chk.CheckInputItemMandatoryString
                    If ErrorNo = 0 Then
                        Chk.Value = InputSignalValue
                        ' The input port is validated against a different rule set for X and Y,
                        ' chosen by the Axis argument.
                        If Axis = "X" Then
                            ErrorNo = Chk.CheckInputItemInPortNoX
                        Else
                            ErrorNo = Chk.CheckInputItemInPortNoY

                        End If
                    End If
                    If ErrorNo = 0 Then
                        Chk.Value = HighLowLevelValue
                        ErrorNo = Chk.CheckInputItemHighLowLevel
                    End If
                    If ErrorNo = 0 Then
                        Chk.Value = JumpDestValue
                        ErrorNo = Chk.CheckInputItemJmpLabel
                    End If

                ' Unlike OUT, OTP and IJP, PJP splits before testing for empty Data. An empty cell
                ' therefore has no ';', and the function exits with 502 before any CheckItem check
                ' runs.
                Case "PJP"
                    Dim SepPos As Integer
                    Dim RegListValue As String = ""
                    Dim JumpDestValue As String = ""
                    SepPos = Data.IndexOf(";")
                    If SepPos = -1 Then
                        ErrorNo = 502
                        Exit Function
                    End If
                    RegListValue = Data.Substring(0, SepPos - 1)
                    JumpDestValue = Data.Substring(SepPos + 2)
                    ' Once past the split, Data cannot be empty, so this block always runs. The
                    ' register part must pass the mandatory and numeric checks, then the position
                    ' check, and finally the jump-destination label check.
                    If Not Data = "" Then
                        ErrorNo = Chk.CheckInputItemMandatoryString
                        If ErrorNo = 0 Then
                            Chk.Value = RegListValue
                            ErrorNo = Chk.CheckInputItemMandatoryNumeric("")
                        End If
                        If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemPosition
                        If ErrorNo = 0 Then
                            Chk.Value = JumpDestValue
                            ErrorNo = Chk.CheckInputItemJmpLabel
                        End If
                    End If

                ' JMP checks the label category before the jump label itself, so a label of the
                ' wrong kind is reported as a category error.
                Case "JMP"        'JMP PRG000
                    ErrorNo = Chk.CheckInputItemMandatoryString
                    If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemLabelCaregory
                    If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemJmpLabel

                ' JSR uses the same category check, but its destination must pass the
                ' subroutine-label check instead of the jump-label check.
                Case "JSR"        'JSR PRG000 SUB000
                    ErrorNo = Chk.CheckInputItemMandatoryString
                    If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemLabelCaregory
                    If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemSubLabel
                ' REP, TIM, SPD and SSP each pair the numeric check with their own range check.
                ' All of them pass the same first argument, 2.
                Case "REP"
                    ErrorNo = Chk.CheckInputItemMandatoryNumeric("")
                    If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemRpt(2)

                Case "TIM"
                    ErrorNo = Chk.CheckInputItemMandatoryNumeric("")
                    If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemTimer(2)

                Case "SPD"
                    ErrorNo = Chk.CheckInputItemMandatoryNumeric("")
                    If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemDriveSpeed(2)

                Case "POS"
                    ErrorNo = Chk.CheckInputItemMandatoryNumeric("")
                    If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemPosition(2, MinValue, MaxValue)

                Case "SSP"
                    ErrorNo = Chk.CheckInputItemMandatoryNumeric("")
                    If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemSpdCategory(2)

                ' These commands pass Data itself to the numeric check, where the others pass an
                ' empty string. The value being checked is still the Value set above.
                Case "LNI", "CWI", "CCW"
                    ErrorNo = Chk.CheckInputItemMandatoryNumeric(Data)
                    If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemPosition(2, MinValue, MaxValue)
                Case "CEN"
                    ErrorNo = Chk.CheckInputItemMandatoryNumeric(Data)
                    If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemPosition(2, MinValue, MaxValue)
                Case "WTP"
                    ErrorNo = Chk.CheckInputItemMandatoryNumeric("")
                    If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemPosition(2, MinValue, MaxValue)
                ' RNY requires a non-empty value that passes the program-label check.
                Case "RNY"
                    ErrorNo = Chk.CheckInputItemMandatoryString()
                    If ErrorNo = 0 Then ErrorNo = Chk.CheckInputItemPrgLabel()

            End Select

NextCheck:

        Catch ex As Exception
            ' The message is written to the console and the exception is rethrown. Callers still
            ' see the failure, and the Finally block still runs.
            Console.WriteLine(ex.Message)
            Throw

        Finally
            ' The return value is set in Finally, so an Exit Function inside the Try returns
            ' whatever ErrorNo holds at that moment, such as 502 for PJP, or 504 for OUT, OTP and
            ' IJP data that lacks a ';'.
            CheckInputItemData = ErrorNo
            ' The CheckItem is disposed on every path, including the early exits and the rethrow.
            Chk.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Returns 506 when the Speed cell is blank for a command that needs a speed, and 0 otherwise.
    ''' LNI, CWI and CCW require a speed only on the X axis; the same commands on Y pass with a
    ''' blank speed.
    ''' </summary>
    Private Function CheckInputItemSpeed(Axis As String, Command As String, Speed As String) As Integer

        Dim ErrorNo = 0

        Try
            '下記以外はdataグリッドの表示スタイル制御で、入力ができない
            If Command = "ABS" OrElse Command = "INC" OrElse Command = "ABB" OrElse Command = "ICB" OrElse
               Command = "ABA" OrElse Command = "ICA" OrElse Command = "CNT" OrElse
               (Axis = "X" And Command = "LNI") OrElse (Axis = "X" And Command = "CWI") OrElse (Axis = "X" And Command = "CCW") Then
                If Speed = "" Then ErrorNo = 506
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Throw
        Finally
            CheckInputItemSpeed = ErrorNo
        End Try
    End Function

    ''' <summary>
    ''' Returns 506 when the Timer cell is blank for the move commands, SST or IST. Every other
    ''' command passes with a blank timer, and Axis does not affect the result.
    ''' </summary>
    Private Function CheckInputItemTimer(Axis As String, Command As String, Timer As String) As Integer

        Dim ErrorNo = 0

        Try
            '下記以外はdataグリッドの表示スタイル制御で、入力ができない
            If Command = "ABS" OrElse Command = "INC" OrElse Command = "ABB" OrElse Command = "ICB" OrElse
               Command = "SST" OrElse Command = "IST" Then
                If Timer = "" Then ErrorNo = 506
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Throw
        Finally
            CheckInputItemTimer = ErrorNo
        End Try
    End Function

    ''' <summary>
    ''' Returns 506 when the End cell is blank for the move commands, HOM or HMB, and 0 otherwise.
    ''' </summary>
    Private Function CheckInputItemEndP(Axis As String, Command As String, EndP As String) As Integer

        Dim ErrorNo = 0

        Try
            Select Case Command
                Case "ABS", "INC", "ABB", "ICB",
                         "HOM", "HMB"            '下記以外はdataグリッドの表示スタイル制御で、入力ができない
                    If EndP = "" Then ErrorNo = 506
            End Select

        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Throw
        Finally
            CheckInputItemEndP = ErrorNo
        End Try
    End Function

#End Region

#Region "チェック2 関連項目チェック"

    ''' <summary>
    ''' Result of a cross-row check. No is 0 when the check passes, and otherwise holds the error
    ''' number together with the axis, row and column to report. Every result returned by
    ''' CheckInputRelated has MaxValue and MinValue set to 0.
    ''' </summary>
    Private Structure ErrorInfo
        Dim Axis As String
        Dim No As Integer
        Dim Row As Integer
        Dim Col As Integer
        Dim MaxValue As Double
        Dim MinValue As Double
    End Structure

    ''' <summary>
    ''' Runs each cross-row check in a fixed order and stops at the first one that sets No. For each
    ''' kind of check the X axis is tested first, then Y when in TwoAxes mode. Each call replaces
    ''' ret entirely, so the result is either the first error found or the passing result of the
    ''' last check run.
    ''' </summary>
    Private Function CheckInputRelated() As ErrorInfo

        Dim ret As New ErrorInfo
        ret.No = 0
        ret.Row = 0
        ret.Col = 0


        Dim Axis As String = "X"
        Try

            ' Every check below reads this copy of the grid, not the grid itself, and uses its
            ' derived columns.
            Dim t As DataTable = CreateCheckTable()

            '最初の行がLabelかつプログラム番号(Pxxx)になっているか確認
            ret = CheckPrgLabelInFirstRow(t)
            ' The `And` here is not short-circuit. Both sides are cheap comparisons, so the effect
            ' is the same as a guarded call.
            If ret.No = 0 And gExecMode = SharedEnum.ExecMode.TwoAxes Then ret = CheckPrgLabelInFirstRowY(t)

            'プログラムコマンド(LneableとCmd1)が存在するか確認
            If ret.No = 0 Then ret = CheckNoPrgmCommandLabel("X", t)
            If ret.No = 0 And gExecMode = SharedEnum.ExecMode.TwoAxes Then ret = CheckNoPrgmCommandLabel("Y", t)

            'ENDコマンドは存在するか確認
            If ret.No = 0 Then ret = CheckNoEndCommand("X", t)
            If ret.No = 0 And gExecMode = SharedEnum.ExecMode.TwoAxes Then ret = CheckNoEndCommand("Y", t)


            'JMPコマンドでJMP先のラベルが存在するか確認（JMPxxxとなっているか）
            If ret.No = 0 Then ret = CheckJumpCommand("X", t)
            If ret.No = 0 And gExecMode = SharedEnum.ExecMode.TwoAxes Then ret = CheckJumpCommand("Y", t)

            'JMPコマンドでジャンプ先のラベルが存在するか確認（プログラムコマンドにラベル名があるか）
            If ret.No = 0 Then ret = CheckExistsJumpLabel("X", t)
            If ret.No = 0 And gExecMode = SharedEnum.ExecMode.TwoAxes Then ret = CheckExistsJumpLabel("Y", t)

            'JSRコマンドでジャンプ先のラベルが存在するか確認（ラベル名があるか）
            If ret.No = 0 Then ret = CheckExistsSubLabel("X", t)
            If ret.No = 0 And gExecMode = SharedEnum.ExecMode.TwoAxes Then ret = CheckExistsSubLabel("Y", t)

            'JMPで指定するLNabelが複数存在していないか確認
            If ret.No = 0 Then ret = CheckDuplicateJumpLabel("X", t)
            If ret.No = 0 And gExecMode = SharedEnum.ExecMode.TwoAxes Then ret = CheckDuplicateJumpLabel("Y", t)

            'SUBコマンド - RTSコマンドは存在しているか確認
            If ret.No = 0 Then ret = CheckSubRet("X", t)
            If ret.No = 0 And gExecMode = SharedEnum.ExecMode.TwoAxes Then ret = CheckSubRet("Y", t)

            If ret.No = 0 Then ret = CheckSubLabel("X", t)
            If ret.No = 0 And gExecMode = SharedEnum.ExecMode.TwoAxes Then ret = CheckSubLabel("Y", t)

            '上ラベルと下ラベルにおいてLabel名PRGxxx/PRRxxxが重複していないか確認
            If ret.No = 0 Then ret = CheckDuplicalteSubPrgmLabel("X", t)
            If ret.No = 0 And gExecMode = SharedEnum.ExecMode.TwoAxes Then ret = CheckDuplicalteSubPrgmLabel("Y", t)

            'REPコマンドは２つ以上存在していないか確認
            If ret.No = 0 Then ret = CheckLabelRepRedCount("X", t)
            If ret.No = 0 And gExecMode = SharedEnum.ExecMode.TwoAxes Then ret = CheckLabelRepRedCount("Y", t)

            '上ラベルと下ラベルにおいてREPコマンドが複数存在していないか確認
            If ret.No = 0 Then ret = CheckRepLevel("X", t)
            If ret.No = 0 And gExecMode = SharedEnum.ExecMode.TwoAxes Then ret = CheckRepLevel("Y", t)

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        Finally
            ' These fields are zeroed whichever check produced ret, so callers never receive range
            ' limits from this path.
            ret.MaxValue = 0                                                        '2017.11.10 for X/Y Limit check
            ret.MinValue = 0
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' データグリッドの値を複製したデータテーブルを生成します。
    ''' </summary>
    Private Function CreateCheckTable() As System.Data.DataTable

        Try

            Dim RowIndex As Integer = 0
            Dim FLno As Integer = 0
            ' FirmLabel and FLno carry state from row to row. FirmLabel is the last label that
            ' does not start with "J", and FLno counts rows since that label.
            Dim FirmLabel As String = ""
            Dim Label As String = ""
            Dim CmdX As String = ""
            Dim FirmLnoY As Integer = 0
            Dim FirmLabelY As String = ""
            Dim LabelY As String = ""
            Dim CmdY As String = ""
            Dim t As New System.Data.DataTable("Grid")
            t.Columns.Add("Label", GetType(String))                     'Label
            t.Columns.Add("FirmLabel", GetType(String))                 '自動でつける文字
            t.Columns.Add("JumpLabel", GetType(String))                 '数字のみの「jmpxxx」用
            t.Columns.Add("LabelRowNo", GetType(String))                '行番号（Label付きのみ採番）
            t.Columns.Add("RowNo", GetType(String))                     '行番号（全てnoを振る）
            t.Columns.Add("CmdX", GetType(String))
            t.Columns.Add("DataX", GetType(String))
            t.Columns.Add("SpeedX", GetType(String))
            t.Columns.Add("TimerX", GetType(String))
            t.Columns.Add("EndX", GetType(String))
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then                                           'XY同期モードの時
                t.Columns.Add("LabelY", GetType(String))
                t.Columns.Add("FirmLabelY", GetType(String))
                t.Columns.Add("JumpLabelY", GetType(String))
                t.Columns.Add("LabelRowNoY", GetType(String))
                t.Columns.Add("RowNoY", GetType(String))
                t.Columns.Add("CmdY", GetType(String))
                t.Columns.Add("DataY", GetType(String))
                t.Columns.Add("SpeedY", GetType(String))
                t.Columns.Add("TimerY", GetType(String))
                t.Columns.Add("EndY", GetType(String))
            End If

            For RowIndex = 0 To DgvProgram.Rows.Count - 1

                Dim row As DataRow = t.NewRow

                ' A cell whose Value is Nothing compares equal to "" in VB string comparison, so
                ' Substring is never reached for an empty label.
                Label = DgvProgram.Item("Label", RowIndex).Value                               'label
                CmdX = DgvProgram.Item("CmdX", RowIndex).Value                                 'cmdX
                ' Rows with neither a label nor a command get blank FirmLabel and JumpLabel. A row
                ' with only a command inherits the current program label and gets JumpLabel "000".
                If Label = "" Then
                    If CmdX = "" Then
                        'Commandが空白の時
                        row("FirmLabel") = ""
                        row("JumpLabel") = ""
                    Else
                        '空白行に連番を
                        row("FirmLabel") = FirmLabel
                        row("JumpLabel") = "000"
                    End If
                Else
                    ' A label starting with "J" does not change the program label; it is stored in
                    ' JumpLabel, and the row keeps the inherited FirmLabel.
                    If Label.Substring(0, 1) = "J" Then
                        '「JMPxxx」の時
                        row("FirmLabel") = FirmLabel
                        row("JumpLabel") = Label
                    Else
                        'それ以外の時
                        row("FirmLabel") = Label
                        row("JumpLabel") = "000"
                    End If
                End If

                'LabelRowNoに連番を振る
                If FirmLabel <> row("FirmLabel") AndAlso Not Label = "" AndAlso Not Label.Substring(0, 1) = "J" Then
                    FLno = 1
                    FirmLabel = row("FirmLabel")
                Else
                    FLno += 1
                End If

                ' The Y columns follow the same labeling and counting rules, using their own state
                ' variables, so the two axes are numbered independently.
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then 'XY同期モードの時
                    'Label2(Yデータのlabel）
                    LabelY = DgvProgram.Item("LabelY", RowIndex).Value
                    'cmd2
                    CmdY = DgvProgram.Item("CmdY", RowIndex).Value

                    If LabelY = "" Then
                        If CmdY = "" Then
                            'Commandが空白の時
                            row("FirmLabelY") = ""
                            row("JumpLabelY") = ""
                        Else
                            '空白行に連番を
                            row("FirmLabelY") = FirmLabelY
                            row("JumpLabelY") = "000"
                        End If
                    Else
                        If LabelY.Substring(0, 1) = "J" Then
                            '「JMPxxx」の時
                            row("FirmLabelY") = FirmLabelY
                            row("JumpLabelY") = LabelY
                        Else
                            'それ以外の時
                            row("FirmLabelY") = LabelY
                            row("JumpLabelY") = "000"
                        End If
                    End If

                    If FirmLabelY <> row("FirmLabelY") AndAlso Not LabelY = "" AndAlso Not LabelY.Substring(0, 1) = "J" Then
                        FirmLnoY = 1
                        FirmLabelY = row("FirmLabelY")
                    Else
                        FirmLnoY += 1
                    End If

                End If
                ' The counter is zero-padded to three digits; for example, 7 becomes "007". RowNo
                ' is the plain grid index, starting at 0.
                row("LabelRowNo") = FLno.ToString("000")
                row("RowNo") = RowIndex.ToString
                row("Label") = DgvProgram.Item("Label", RowIndex).Value                                    'LabelX
                row("CmdX") = DgvProgram.Item("CmdX", RowIndex).Value
                row("DataX") = DgvProgram.Item("DataX", RowIndex).Value
                row("SpeedX") = DgvProgram.Item("SpeedX", RowIndex).Value
                row("TimerX") = DgvProgram.Item("TimerX", RowIndex).Value
                row("EndX") = DgvProgram.Item("EndX", RowIndex).Value

                If gExecMode = SharedEnum.ExecMode.TwoAxes Then 'XY同期モードの時
                    row("LabelRowNoY") = FirmLnoY.ToString("000")                                   'LabelRowNoYに連番を
                    row("RowNoY") = RowIndex.ToString
                    row("LabelY") = DgvProgram.Item("LabelY", RowIndex).Value                              'LabelY
                    row("CmdY") = DgvProgram.Item("CmdY", RowIndex).Value                                  'CmdY
                    row("DataY") = DgvProgram.Item("DataY", RowIndex).Value                                'DataY
                    row("SpeedY") = DgvProgram.Item("SpeedY", RowIndex).Value                              'SpeedY
                    row("TimerY") = DgvProgram.Item("TimerY", RowIndex).Value                              'TimerY
                    row("EndY") = DgvProgram.Item("EndY", RowIndex).Value                                  'EndY
                End If

                t.Rows.Add(row)
            Next
            ' A copy of the built table is returned.
            Return t.Copy()

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 最初の行はLabel名『Pxxx』になっていることの確認
    ''' </summary>
    Private Function CheckPrgLabelInFirstRow(t As DataTable) As ErrorInfo
        ' The result is preset to "no error on X", so a first row that passes returns No = 0.
        CheckPrgLabelInFirstRow.Axis = "X"
        CheckPrgLabelInFirstRow.No = 0
        CheckPrgLabelInFirstRow.Row = 0
        CheckPrgLabelInFirstRow.Col = 0

        Try
            ' The first row's X label must be non-empty and start with "P". A grid with no rows
            ' makes Rows(0) throw; the exception is logged and rethrown.
            Dim Label As String = t.Rows(0).Item("Label").ToString
            If Label = "" OrElse Not Label.Substring(0, 1) = "P" Then
                CheckPrgLabelInFirstRow.No = SharedEnum.InputStatus.FirstRowNoLabelError
                CheckPrgLabelInFirstRow.Axis = "X"
                Exit Function
            End If
            ' The first row must also have an X command. Its absence is reported with the same
            ' error number as a bad label.
            Label = t.Rows(0).Item("CmdX").ToString
            If Label = "" Then             'Programラベルの次の行にコマンドがない時
                CheckPrgLabelInFirstRow.No = SharedEnum.InputStatus.FirstRowNoLabelError
                CheckPrgLabelInFirstRow.Axis = "X"
                Exit Function
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Presets the Y-axis result with Col 7 and No 0. The empty Try leaves these values unchanged,
    ''' so they are what the function returns.
    ''' </summary>
    Private Function CheckPrgLabelInFirstRowY(t As DataTable) As ErrorInfo
        CheckPrgLabelInFirstRowY.Axis = "Y"
        CheckPrgLabelInFirstRowY.No = 0
        CheckPrgLabelInFirstRowY.Row = 0
        CheckPrgLabelInFirstRowY.Col = 7

        Try

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Throw
        End Try

    End Function

#End Region


#End Region

End Class
