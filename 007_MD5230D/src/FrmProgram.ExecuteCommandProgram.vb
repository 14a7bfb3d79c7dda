' Turns the per-axis program grid into command strings for the unit, and computes byte-sum checks
' over the results. ExecuteCommandProgram and its MD5130D variant walk DgvProgram row by row up to
' the axis end line, carrying the current label forward and converting position data to pulses
' through ComPort. Each string built by CreateCommand is stored in gProgramCommandsX or
' gProgramCommandsY at the shared counter mCommandCount, which both methods advance but never
' reset, so the caller must prime it. The two sum functions then read those same arrays from index
' 1 until the first empty entry. ShowProgressDialog runs a modal dialog whose worker reports
' gCommandCount until PFrmJogStatus.ProgressEnd is set, and the click handlers all return focus to
' the file-name label.
Partial Public Class FrmProgram
    Inherits Form

    Public Sub ExecuteCommandProgram(ByVal Axis As String)
        Dim mComPort As New ComPort()
        Dim mEndLine As Integer     'プログラムの終端行番
        Dim mLoopCount As Integer   'Do Loopの代用
        Dim mGridCount As Integer   'Gridの行カウントに使用
        Dim mCommand As ICreateCommandProgram = New CreateCommand()
        ' One CommandValues instance is reused for every row. Each per-row field is overwritten on
        ' every pass, while Mode and Axis1 are set once before the loop.
        Dim mCommandValues As SharedEnum.CommandValues = New SharedEnum.CommandValues()
        Dim mProgramGrid As ProgramGrid
        Dim mTargetCol As SharedEnum.TargetColString
        Dim mLoopOrder As Integer

        ' Holds the label from the most recent row whose label cell held a plain, non-J label.
        ' Rows with an empty or J-prefixed cell inherit it.
        Dim mPrgmJumpcurrent As String
        Dim mPrgmJumpNext As String
        Dim mPrgmCommand As String

        Try


            mLoopCount = 0
            mGridCount = 0
            mProgramGrid = New ProgramGrid()
            mPrgmJumpcurrent = ""
            mPrgmJumpNext = ""
            mPrgmCommand = ""
            '-----------------------------------------
            '  mTargetColに対象の値を設定する
            '-----------------------------------------
            mTargetCol = mProgramGrid.GetTargetCol(Axis)

            If Axis = "X" Then
                '終端を取得する
                mEndLine = GetProgramEndLineX()
            Else
                '終端を取得する
                mEndLine = GetProgramEndLineY()

                ' For Y only, the method leaves before building anything when the unit sub version
                ' is 50 or more and GetProgramEndLineY returns -1. In that case gProgramCommandsY
                ' and mCommandCount stay untouched. Below that version, -1 never equals a row
                ' index, so the loop runs over every grid row.
                Dim prgUnitSubVer As Integer = PFrmJogStatus.GetUnitSubVersion()
                If (prgUnitSubVer >= 50) Then
                    If mEndLine = -1 Then
                        Exit Sub
                    End If
                End If
            End If

            '----初期設定--------------------
            mCommandValues.Mode = "SET"
            mCommandValues.Axis1 = Axis

            ' The end-line test sits at the bottom of the loop, so the row whose index equals
            ' mEndLine is still included. An end line outside the grid lets the loop run to the
            ' last row.
            For mGridCount = 0 To DgvProgram.Rows.Count - 1
                mPrgmCommand = DgvProgram.Item(mTargetCol.Cmd, mGridCount).Value
                If mPrgmCommand <> "" Then

                    'プログラムデータは、下記のコマンドのみ取得
                    ' ABS/INC/ABA/ABB/ICB/ICA/POS/LNI/CEN/CCW/CWI
                    mCommandValues.PrgmData = ""
                    ' These fields are cleared first so that no value from the previous row leaks
                    ' into this row's command.
                    mCommandValues.PrgmSpeed = ""
                    mCommandValues.PrgmTimer = ""
                    mCommandValues.PrgmEndP = ""
                    mCommandValues.Command = mPrgmCommand

                    ' The label cell decides two values. An empty cell keeps the current label
                    ' with jump "000". A cell starting with "J" is a jump target: it is sent as
                    ' PrgmJumpLabel while the label stays current. Anything else is a new label
                    ' with jump "000". Example: cells "L01", "", "J05" give labels L01, L01, L01
                    ' and jumps 000, 000, J05.
                    mPrgmJumpNext = DgvProgram.Item(CInt(mTargetCol.LabelNo), mGridCount).Value
                    If mPrgmJumpNext = "" Then
                        mCommandValues.PrgmLabel = mPrgmJumpcurrent
                        mCommandValues.PrgmJumpLabel = "000"
                    Else
                        If mPrgmJumpNext.Substring(0, 1) = "J" Then
                            mCommandValues.PrgmLabel = mPrgmJumpcurrent
                            mCommandValues.PrgmJumpLabel = mPrgmJumpNext
                        Else
                            mCommandValues.PrgmLabel = mPrgmJumpNext
                            mCommandValues.PrgmJumpLabel = "000"
                        End If
                    End If

                    ' The current label changes only when the cell gave a new plain label. OrElse
                    ' matters here: for an empty cell the first test is already true, so
                    ' Substring(0, 1), which throws on an empty string, is never reached.
                    If mPrgmJumpcurrent = mCommandValues.PrgmLabel OrElse mPrgmJumpNext.Substring(0, 1) = "J" Then

                    Else
                        mPrgmJumpcurrent = mCommandValues.PrgmLabel
                    End If

                    ' The row number sent with the command is derived from mCommandCount and
                    ' formatted to three digits. The offset is 2 instead of 1 only on X, with a
                    ' unit sub version at or above UnitPrgFileNameRegistrationVersion and a
                    ' non-empty file name label. With mCommandCount = 5 that gives "003" rather
                    ' than "004".
                    If Axis = "X" Then
                        '設定したファームウエアバージョンに対応
                        Dim prgUnitSubVer As Integer = PFrmJogStatus.GetUnitSubVersion()
                        If (prgUnitSubVer >= SharedEnum.UnitVersionModelType.UnitPrgFileNameRegistrationVersion) Then   'Ver1.20以前は無条件に最終行の番号+1でSaveしていた
                            ' As a side effect, gUnitProgramName is refreshed from the file name
                            ' label on every X row, so after the call it holds that label's text.
                            gUnitProgramName = LblPrg_FileName.Text

                            If gUnitProgramName <> "" Then
                                mLoopOrder = mCommandCount - 2
                                mCommandValues.PrgmRowNo = mLoopOrder.ToString("000")
                            Else
                                mLoopOrder = mCommandCount - 1
                                mCommandValues.PrgmRowNo = mLoopOrder.ToString("000")
                            End If

                        Else
                            mLoopOrder = mCommandCount - 1
                            mCommandValues.PrgmRowNo = mLoopOrder.ToString("000")
                        End If
                    Else
                        mLoopOrder = mCommandCount - 1
                        mCommandValues.PrgmRowNo = mLoopOrder.ToString("000")
                    End If

                    ' The twelve position-type commands, WTP included, have their data parsed as a
                    ' Double and converted to pulses for this axis by ComPort. A blank or
                    ' non-numeric cell makes Double.Parse throw, which ends the whole build
                    ' through the Catch.
                    Dim prgmData As String = DgvProgram.Item(mTargetCol.Data, mGridCount).Value
                    If mPrgmCommand = "ABS" OrElse mPrgmCommand = "INC" OrElse mPrgmCommand = "ABA" OrElse mPrgmCommand = "ABB" OrElse mPrgmCommand = "ICB" OrElse mPrgmCommand = "ICA" OrElse mPrgmCommand = "POS" OrElse mPrgmCommand = "LNI" OrElse mPrgmCommand = "CEN" OrElse mPrgmCommand = "CCW" OrElse mPrgmCommand = "CWI" OrElse mPrgmCommand = "WTP" Then
                        If Axis = "X" Then
                            mCommandValues.PrgmData = mComPort.GetPositionPulseValue("X", Double.Parse(prgmData).ToString)
                        Else
                            mCommandValues.PrgmData = mComPort.GetPositionPulseValue("Y", Double.Parse(prgmData).ToString)
                        End If
                    ElseIf mPrgmCommand = "PJP" Then
                        ' PJP data is split around the semicolon. The text ending two characters
                        ' before the semicolon is parsed and converted, and everything from the
                        ' character just before it is appended unchanged. Example: "100X;5" has
                        ' the semicolon at 4, so "100" is converted and "X;5" appended. Data
                        ' without a semicolon gives IndexOf -1, and Substring then throws.
                        Dim semicolonLoc As Integer = prgmData.IndexOf(";")
                        If (Axis = "X") Then
                            mCommandValues.PrgmData = CStr(mComPort.GetPositionPulseValue("X", Double.Parse(prgmData.Substring(0, semicolonLoc - 1)).ToString)) & prgmData.Substring(semicolonLoc - 1)
                        Else
                            mCommandValues.PrgmData = CStr(mComPort.GetPositionPulseValue("Y", Double.Parse(prgmData.Substring(0, semicolonLoc - 1)).ToString)) & prgmData.Substring(semicolonLoc - 1)
                        End If
                    Else
                        ' Every other command passes its data cell through unchanged.
                        mCommandValues.PrgmData = DgvProgram.Item(mTargetCol.Data, mGridCount).Value
                    End If

                    ' Speed, timer and end-point cells are copied for every non-empty command,
                    ' whatever its type.
                    mCommandValues.PrgmSpeed = DgvProgram.Item(mTargetCol.Speed, mGridCount).Value
                    mCommandValues.PrgmTimer = DgvProgram.Item(mTargetCol.Timer, mGridCount).Value
                    mCommandValues.PrgmEndP = DgvProgram.Item(mTargetCol.Endp, mGridCount).Value

                    ' Y replaces an empty label with "000" before building, while X sends the
                    ' label as it is. Any value other than "X" or "Y" writes no slot, but the
                    ' counter below still advances.
                    If Axis = "X" Then
                        gProgramCommandsX(mCommandCount) = mCommand.CreateCommandProgram(mCommandValues)
                    ElseIf Axis = "Y" Then
                        If mCommandValues.PrgmLabel = "" Then mCommandValues.PrgmLabel = "000"
                        gProgramCommandsY(mCommandCount) = mCommand.CreateCommandProgram(mCommandValues)
                    End If

                    ' The counter advances once per row, so the next row writes the next array
                    ' slot and gets the next row number.
                    mCommandCount = mCommandCount + 1

                Else
                    ' Empty command rows still produce an entry: a BLK command with empty data,
                    ' speed, timer and end point. It follows the same label and row-number rules
                    ' as a real command, so slot numbers keep pace with grid rows.
                    mCommandValues.Command = "BLK"
                    mCommandValues.PrgmData = ""
                    mCommandValues.PrgmSpeed = ""
                    mCommandValues.PrgmTimer = ""
                    mCommandValues.PrgmEndP = ""

                    mPrgmJumpNext = DgvProgram.Item(CInt(mTargetCol.LabelNo), mGridCount).Value
                    If mPrgmJumpNext = "" Then
                        mCommandValues.PrgmLabel = mPrgmJumpcurrent
                        mCommandValues.PrgmJumpLabel = "000"
                    Else
                        If mPrgmJumpNext.Substring(0, 1) = "J" Then
                            mCommandValues.PrgmLabel = mPrgmJumpcurrent
                            mCommandValues.PrgmJumpLabel = mPrgmJumpNext
                        Else
                            mCommandValues.PrgmLabel = mPrgmJumpNext
                            mCommandValues.PrgmJumpLabel = "000"
                        End If
                    End If

                    If mPrgmJumpcurrent = mCommandValues.PrgmLabel OrElse mPrgmJumpNext.Substring(0, 1) = "J" Then

                    Else
                        mPrgmJumpcurrent = mCommandValues.PrgmLabel
                    End If


                    If Axis = "X" Then
                        '設定したファームウエアバージョンに対応
                        Dim prgUnitSubVer As Integer = PFrmJogStatus.GetUnitSubVersion()
                        If (prgUnitSubVer >= SharedEnum.UnitVersionModelType.UnitPrgFileNameRegistrationVersion) Then   'Ver1.20以前は無条件に最終行の番号+1でSaveしていた
                            gUnitProgramName = LblPrg_FileName.Text

                            If gUnitProgramName <> "" Then
                                mLoopOrder = mCommandCount - 2
                                mCommandValues.PrgmRowNo = mLoopOrder.ToString("000")
                            Else
                                mLoopOrder = mCommandCount - 1
                                mCommandValues.PrgmRowNo = mLoopOrder.ToString("000")
                            End If

                        Else
                            mLoopOrder = mCommandCount - 1
                            mCommandValues.PrgmRowNo = mLoopOrder.ToString("000")
                        End If
                    Else
                        mLoopOrder = mCommandCount - 1
                        mCommandValues.PrgmRowNo = mLoopOrder.ToString("000")
                    End If

                    If Axis = "X" Then
                        gProgramCommandsX(mCommandCount) = mCommand.CreateCommandProgram(mCommandValues)
                    ElseIf Axis = "Y" Then
                        If mCommandValues.PrgmLabel = "" Then mCommandValues.PrgmLabel = "000"
                        gProgramCommandsY(mCommandCount) = mCommand.CreateCommandProgram(mCommandValues)
                    End If

                    mCommandCount = mCommandCount + 1
                End If

                ' This is checked after the row is stored, so the end-line row is part of the
                ' program.
                If mEndLine = mGridCount Then
                    Exit For
                End If
            Next

        Catch ex As Exception
            ' Logs the message with the class and method name, then rethrows. Entries written
            ' before the failure stay in the array, and mCommandCount keeps its advanced value.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        Finally
            ' The port object is disposed on every exit path, including the early Exit Sub for Y
            ' and a rethrown exception.
            If mComPort IsNot Nothing Then
                mComPort.Dispose()
            End If
            If mCommand IsNot Nothing Then
                mCommand = Nothing
            End If
        End Try

    End Sub

    ''' <summary>
    ''' MD5130Dでプログラムを転送するときに呼ばれる
    ''' </summary>
    ''' <param name="Axis"></param>
    ''' <remarks></remarks>
    Public Sub ExecuteCommandProgram_MD5130D(ByVal Axis As String)
        ' Runs the same build as ExecuteCommandProgram, with two differences. Rows with an empty
        ' command are skipped without writing a slot or advancing mCommandCount, so the array
        ' holds real commands only. There is also no version check that exits when the Y end line
        ' is -1.
        Dim mComPort As New ComPort()
        Dim mEndLine As Integer     'プログラムの終端行番
        Dim mLoopCount As Integer   'Do Loopの代用
        Dim mGridCount As Integer   'Gridの行カウントに使用
        Dim mCommand As ICreateCommandProgram = New CreateCommand()
        Dim mCommandValues As SharedEnum.CommandValues = New SharedEnum.CommandValues()
        Dim mProgramGrid As ProgramGrid
        Dim mTargetCol As SharedEnum.TargetColString
        Dim mLoopOrder As Integer

        Dim mPrgmJumpcurrent As String
        Dim mPrgmJumpNext As String
        Dim mPrgmCommand As String

        Try


            mLoopCount = 0
            mGridCount = 0
            mProgramGrid = New ProgramGrid()
            mPrgmJumpcurrent = ""
            mPrgmJumpNext = ""
            mPrgmCommand = ""
            '-----------------------------------------
            '  mTargetColに対象の値を設定する
            '-----------------------------------------
            mTargetCol = mProgramGrid.GetTargetCol(Axis)

            ' Both axes take the end line with no early exit. A value of -1 matches no row, so the
            ' loop then covers the whole grid.
            If Axis = "X" Then
                '終端を取得する
                mEndLine = GetProgramEndLineX()
            Else
                '終端を取得する
                mEndLine = GetProgramEndLineY()

            End If

            '----初期設定--------------------
            mCommandValues.Mode = "SET"
            mCommandValues.Axis1 = Axis

            ' The bounds are the same as above: rows 0 through mEndLine, inclusive.
            For mGridCount = 0 To DgvProgram.Rows.Count - 1
                mPrgmCommand = DgvProgram.Item(mTargetCol.Cmd, mGridCount).Value
                ' Only rows with a command become entries. Blank rows fall straight through to the
                ' end-line check.
                If mPrgmCommand <> "" Then

                    'プログラムデータは、下記のコマンドのみ取得
                    ' ABS/INC/ABA/ABB/ICB/ICA/POS/LNI/CEN/CCW/CWI
                    mCommandValues.PrgmData = ""
                    mCommandValues.PrgmSpeed = ""
                    mCommandValues.PrgmTimer = ""
                    mCommandValues.PrgmEndP = ""
                    mCommandValues.Command = mPrgmCommand

                    ' Labels follow the same rules as in ExecuteCommandProgram. Because blank rows
                    ' are skipped, their label cells never change the current label here.
                    mPrgmJumpNext = DgvProgram.Item(CInt(mTargetCol.LabelNo), mGridCount).Value
                    If mPrgmJumpNext = "" Then
                        mCommandValues.PrgmLabel = mPrgmJumpcurrent
                        mCommandValues.PrgmJumpLabel = "000"
                    Else
                        If mPrgmJumpNext.Substring(0, 1) = "J" Then
                            mCommandValues.PrgmLabel = mPrgmJumpcurrent
                            mCommandValues.PrgmJumpLabel = mPrgmJumpNext
                        Else
                            mCommandValues.PrgmLabel = mPrgmJumpNext
                            mCommandValues.PrgmJumpLabel = "000"
                        End If
                    End If

                    If mPrgmJumpcurrent = mCommandValues.PrgmLabel OrElse mPrgmJumpNext.Substring(0, 1) = "J" Then

                    Else
                        mPrgmJumpcurrent = mCommandValues.PrgmLabel
                    End If

                    ' The row number again comes from mCommandCount, so here it counts only
                    ' non-blank rows.
                    If Axis = "X" Then
                        '設定したファームウエアバージョンに対応
                        Dim prgUnitSubVer As Integer = PFrmJogStatus.GetUnitSubVersion()
                        If (prgUnitSubVer >= SharedEnum.UnitVersionModelType.UnitPrgFileNameRegistrationVersion) Then   'Ver1.20以前は無条件に最終行の番号+1でSaveしていた
                            gUnitProgramName = LblPrg_FileName.Text

                            If gUnitProgramName <> "" Then
                                mLoopOrder = mCommandCount - 2
                                mCommandValues.PrgmRowNo = mLoopOrder.ToString("000")
                            Else
                                mLoopOrder = mCommandCount - 1
                                mCommandValues.PrgmRowNo = mLoopOrder.ToString("000")
                            End If

                        Else
                            mLoopOrder = mCommandCount - 1
                            mCommandValues.PrgmRowNo = mLoopOrder.ToString("000")
                        End If
                    Else
                        mLoopOrder = mCommandCount - 1
                        mCommandValues.PrgmRowNo = mLoopOrder.ToString("000")
                    End If

                    Dim prgmData As String = DgvProgram.Item(mTargetCol.Data, mGridCount).Value
                    If mPrgmCommand = "ABS" OrElse mPrgmCommand = "INC" OrElse mPrgmCommand = "ABA" OrElse mPrgmCommand = "ABB" OrElse mPrgmCommand = "ICB" OrElse mPrgmCommand = "ICA" OrElse mPrgmCommand = "POS" OrElse mPrgmCommand = "LNI" OrElse mPrgmCommand = "CEN" OrElse mPrgmCommand = "CCW" OrElse mPrgmCommand = "CWI" OrElse mPrgmCommand = "WTP" Then
                        If Axis = "X" Then
                            mCommandValues.PrgmData = mComPort.GetPositionPulseValue("X", Double.Parse(prgmData).ToString)
                        Else
                            mCommandValues.PrgmData = mComPort.GetPositionPulseValue("Y", Double.Parse(prgmData).ToString)
                        End If
                    ElseIf mPrgmCommand = "PJP" Then
                        ' The split is the same as above: "100X;5" converts "100" and appends
                        ' "X;5", and data without a semicolon throws.
                        Dim semicolonLoc As Integer = prgmData.IndexOf(";")
                        If (Axis = "X") Then
                            mCommandValues.PrgmData = CStr(mComPort.GetPositionPulseValue("X", Double.Parse(prgmData.Substring(0, semicolonLoc - 1)).ToString)) & prgmData.Substring(semicolonLoc - 1)
                        Else
                            mCommandValues.PrgmData = CStr(mComPort.GetPositionPulseValue("Y", Double.Parse(prgmData.Substring(0, semicolonLoc - 1)).ToString)) & prgmData.Substring(semicolonLoc - 1)
                        End If
                    Else
                        mCommandValues.PrgmData = DgvProgram.Item(mTargetCol.Data, mGridCount).Value
                    End If

                    mCommandValues.PrgmSpeed = DgvProgram.Item(mTargetCol.Speed, mGridCount).Value
                    mCommandValues.PrgmTimer = DgvProgram.Item(mTargetCol.Timer, mGridCount).Value
                    mCommandValues.PrgmEndP = DgvProgram.Item(mTargetCol.Endp, mGridCount).Value

                    If Axis = "X" Then
                        gProgramCommandsX(mCommandCount) = mCommand.CreateCommandProgram(mCommandValues)
                    ElseIf Axis = "Y" Then
                        If mCommandValues.PrgmLabel = "" Then mCommandValues.PrgmLabel = "000"
                        gProgramCommandsY(mCommandCount) = mCommand.CreateCommandProgram(mCommandValues)
                    End If

                    mCommandCount = mCommandCount + 1

                End If

                ' This runs for every row, blank or not, so a blank end row still stops the loop.
                If mEndLine = mGridCount Then
                    Exit For
                End If
            Next

        Catch ex As Exception
            ' Logs, then rethrows; slots already written and the advanced counter remain.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        Finally
            If mComPort IsNot Nothing Then
                mComPort.Dispose()
            End If
            If mCommand IsNot Nothing Then
                mCommand = Nothing
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Opens the progress dialog modally, owned by PFrmJogStatus, and blocks until it closes.
    ''' ProgressEnd is reset first because the worker loop ends on that flag. A True left over from
    ''' an earlier run would stop the loop on its first pass once BgwWait is busy.
    ''' </summary>
    Public Sub ShowProgressDialog()
        Dim result As DialogResult
        ' This value is passed to the dialog and reaches ProgressDialog_DoWork as e.Argument,
        ' where it is the sleep in milliseconds between progress reports.
        Dim param As Integer = 10 'Progressの遅延間隔(Msec)

        Try
            PFrmJogStatus.ProgressEnd = False
            mfrmProgressDialog = New FrmProgressDialog(gApplicationNameShort, AddressOf ProgressDialog_DoWork, param)
            result = mfrmProgressDialog.ShowDialog(PFrmJogStatus)
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Serves as the worker body for the dialog. Every param milliseconds it reports gCommandCount
    ''' as both the progress value and the user-state text, for example 42 and "42 ". It leaves the
    ''' loop only when ProgressEnd is True and BgwWait is still busy, after requesting cancellation.
    ''' If the flag is set while BgwWait is idle, it keeps looping.
    ''' </summary>
    Private Sub ProgressDialog_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        Dim param As Integer = CInt(e.Argument)  'Progressの遅延間隔(Msec)
        While True
            If (PFrmJogStatus.ProgressEnd) Then
                If mfrmProgressDialog.BgwWait.IsBusy Then
                    'Cancel通知
                    mfrmProgressDialog.BgwWait.CancelAsync()
                    Exit While
                End If
            End If
            ' Each pass pumps pending messages and then waits param milliseconds, so with the
            ' default of 10 the count is reported roughly a hundred times a second at most.
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(param)
            'ProgressUpdate
            worker.ReportProgress(gCommandCount, (gCommandCount.ToString & " "))
        End While
    End Sub

#Region "EndPosotionClick"

    ''' <summary>
    ''' Clicks on the form and on each label or picture in this region only move focus to the file
    ''' name label, so none of these controls keeps focus.
    ''' </summary>
    Private Sub FrmProgram_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub Label1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label1.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub Label2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblCmX_Title.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub Label3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblCmY_Title.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblFileLabel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblFileLabel.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblXAxisLabel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblXAxisLabel.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblYAxisLabel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblYAxisLabel.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblXAxis_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblXAxis.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblYAxis_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblYAxis.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblXAxisOkGray_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblXAxisOkGray.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblYAxisOkGray_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblYAxisOkGray.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub PicSpeedX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicSpeedX.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub PicSpeedY_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicSpeedY.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub PicTimerX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicTimerX.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub PicTimerY_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicTimerY.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub PicEndPX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicEndPX.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub PicEndPY_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicEndPY.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblDspSpeedXTitle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblDspSpeedXTitle.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblDspSpeed1X_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblDspSpeed1X.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblDspSpeed2X_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblDspSpeed2X.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblDspSpeed3X_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblDspSpeed3X.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblDspSpeed4X_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblDspSpeed4X.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblDspTimerXTitle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblDspTimerXTitle.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblDspTimer1X_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblDspTimer1X.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblDspTimer2X_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblDspTimer2X.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblDspTimer3X_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblDspTimer3X.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblDspEndPXTitle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblDspEndPXTitle.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblDspEndPX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblDspEndPX.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblDspSpeedYTitle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblDspSpeedYTitle.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblDspTimerYTitle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblDspTimerYTitle.Click
        Me.LblPrg_FileName.Focus()
    End Sub

    Private Sub LblDspEndPYTitle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LblDspEndPYTitle.Click
        Me.LblPrg_FileName.Focus()
    End Sub

#End Region

    ''' <summary>
    ''' Computes a checksum over the X program by summing every UTF-8 byte of gProgramCommandsX from
    ''' index 1 up to the first empty entry; index 0 is never included. Example: entries "AB" and
    ''' "C" give 65 + 66 + 67 = 198. The result is the plain total, not reduced to a byte. The array
    ''' needs an empty or Nothing entry after the last command, since Nothing also compares equal to
    ''' "" here; otherwise the index runs past the end.
    ''' </summary>
    Public Function PRG_SET_SumCheckCalculationX() As Integer
        Dim mArray() As Byte
        Dim mCountLoopX As Integer
        Dim return_value As Integer = 0

        mCountLoopX = 1
        While gProgramCommandsX(mCountLoopX) <> "" ''1 オリジンのためOK
            mArray = System.Text.Encoding.UTF8.GetBytes(gProgramCommandsX(mCountLoopX))

            For i As Integer = 0 To mArray.Length - 1

                return_value = return_value + mArray(i)

            Next

            mCountLoopX += 1

        End While

        Return return_value
    End Function

    ''' <summary>
    ''' Computes the same byte sum over gProgramCommandsY, likewise starting at index 1 and stopping
    ''' at the first empty entry.
    ''' </summary>
    Public Function PRG_SET_SumCheckCalculationY() As Integer
        Dim mArray() As Byte
        Dim mCountLoopY As Integer
        Dim return_value As Integer = 0

        mCountLoopY = 1
        While gProgramCommandsY(mCountLoopY) <> "" ''1 オリジンのためOK
            mArray = System.Text.Encoding.UTF8.GetBytes(gProgramCommandsY(mCountLoopY))

            For i As Integer = 0 To mArray.Length - 1

                return_value = return_value + mArray(i)

            Next

            mCountLoopY += 1

        End While

        Return return_value
    End Function

End Class
