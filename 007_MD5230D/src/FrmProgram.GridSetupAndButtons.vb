' Builds the program-editing grid of FrmProgram, sets up its buttons when the form is shown, and
' guards closing. SettingDataGridView lays out one group of columns per axis: label, command
' dropdown, data, speed, timer, end point and a hidden pulse-data column. The Y group is added
' only when gExecMode is TwoAxes, and the grid then gets 1000 fixed rows. On Shown, the handler
' grays the edit, list and file buttons, colors the run, close and PFrmJogStatus absolute-position
' buttons by OperationMode, then enables one button set by mode. FormClosing lets the user close
' only when nothing runs, the form is in Edit mode and no test mode is active, and only after the
' save prompt.
Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

#Region "Const Area"

#End Region



    ''' <summary>
    ''' Builds every column and 1000 blank rows. Only rows are cleared first, so it expects
    ''' DgvProgram to have no columns yet; a second call would append another set of columns. The
    ''' layout depends on gExecMode, so that must be set before this runs. Any exception is written
    ''' to the console and rethrown, so the caller still sees the failure.
    ''' </summary>
    Private Sub SettingDataGridView()

        Dim DgvCmd As System.Windows.Forms.DataGridViewComboBoxColumn
        Dim DgvData As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DgvArcSpeed As System.Windows.Forms.DataGridViewComboBoxColumn
        Dim DgvArcTimer As System.Windows.Forms.DataGridViewComboBoxColumn
        Dim DgvEndP As System.Windows.Forms.DataGridViewComboBoxColumn

        ' DbTable holds the Y-axis command choices. It gets its column and rows only in two-axis
        ' mode, which is also the only case where a column is bound to it.
        Dim DbTable As New DataTable("CmdTable")

        Try

            With Me.DgvProgram

                .Rows.Clear()

                ''Cmd
                DgvCmd = New DataGridViewComboBoxColumn
                DgvData = New DataGridViewTextBoxColumn

                ' cmdtable is the X-axis command list. Base entries are always added, and the
                ' two-axis-only commands are slotted in at their alphabetical place, so the
                ' dropdown stays sorted in both modes. For example, ABB lands between ABA and ABS
                ' only when gExecMode is TwoAxes.
                Dim cmdtable As New DataTable("CmdTable")
                cmdtable.Columns.Add("Value", GetType(System.String))
                'まずMD5ベース
                cmdtable.Rows.Add(New Object() {"ABA"})
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    cmdtable.Rows.Add(New Object() {"ABB"})
                End If
                cmdtable.Rows.Add(New Object() {"ABS"})
                cmdtable.Rows.Add(New Object() {"CNT"})
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    cmdtable.Rows.Add(New Object() {"CEN"})
                    cmdtable.Rows.Add(New Object() {"CCW"})
                    cmdtable.Rows.Add(New Object() {"CWI"})
                End If
                cmdtable.Rows.Add(New Object() {"END"})
                cmdtable.Rows.Add(New Object() {"HOM"})
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    cmdtable.Rows.Add(New Object() {"HMB"})
                End If
                cmdtable.Rows.Add(New Object() {"ICA"})
                cmdtable.Rows.Add(New Object() {"IJP"})
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    cmdtable.Rows.Add(New Object() {"ICB"})
                End If
                cmdtable.Rows.Add(New Object() {"INC"})
                cmdtable.Rows.Add(New Object() {"IST"})
                cmdtable.Rows.Add(New Object() {"JMP"})
                cmdtable.Rows.Add(New Object() {"JSR"})
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    cmdtable.Rows.Add(New Object() {"LNI"})
                End If
                cmdtable.Rows.Add(New Object() {"NOP"})
                cmdtable.Rows.Add(New Object() {"OTP"})
                cmdtable.Rows.Add(New Object() {"OUT"})
                cmdtable.Rows.Add(New Object() {"PAS"})
                cmdtable.Rows.Add(New Object() {"PJP"})
                cmdtable.Rows.Add(New Object() {"POS"})
                cmdtable.Rows.Add(New Object() {"PST"})
                cmdtable.Rows.Add(New Object() {"RED"})
                cmdtable.Rows.Add(New Object() {"REP"})
                cmdtable.Rows.Add(New Object() {"RET"})
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    cmdtable.Rows.Add(New Object() {"RNY"})
                End If
                cmdtable.Rows.Add(New Object() {"SPD"})
                cmdtable.Rows.Add(New Object() {"SSP"})
                cmdtable.Rows.Add(New Object() {"SST"})
                cmdtable.Rows.Add(New Object() {"TIM"})
                cmdtable.Rows.Add(New Object() {"WTE"})
                cmdtable.Rows.Add(New Object() {"WTP"})
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    cmdtable.Rows.Add(New Object() {"WTY"})
                End If

                ' Unlike the X list, the Y list is one fixed block. It has the same entries as the
                ' two-axis X list except RNY and WTY, so a change to the command set has to be
                ' made in both places.
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    DbTable.Columns.Add("Value", GetType(System.String))
                    DbTable.Rows.Add(New Object() {"ABA"})
                    DbTable.Rows.Add(New Object() {"ABB"})
                    DbTable.Rows.Add(New Object() {"ABS"})
                    DbTable.Rows.Add(New Object() {"CNT"})
                    DbTable.Rows.Add(New Object() {"CEN"})
                    DbTable.Rows.Add(New Object() {"CCW"})
                    DbTable.Rows.Add(New Object() {"CWI"})
                    DbTable.Rows.Add(New Object() {"END"})
                    DbTable.Rows.Add(New Object() {"HOM"})
                    DbTable.Rows.Add(New Object() {"HMB"})
                    DbTable.Rows.Add(New Object() {"ICA"})
                    DbTable.Rows.Add(New Object() {"IJP"})
                    DbTable.Rows.Add(New Object() {"ICB"})
                    DbTable.Rows.Add(New Object() {"INC"})
                    DbTable.Rows.Add(New Object() {"IST"})
                    DbTable.Rows.Add(New Object() {"JMP"})
                    DbTable.Rows.Add(New Object() {"JSR"})
                    DbTable.Rows.Add(New Object() {"LNI"})
                    DbTable.Rows.Add(New Object() {"NOP"})
                    DbTable.Rows.Add(New Object() {"OTP"})
                    DbTable.Rows.Add(New Object() {"OUT"})
                    DbTable.Rows.Add(New Object() {"PAS"})
                    DbTable.Rows.Add(New Object() {"PJP"})
                    DbTable.Rows.Add(New Object() {"POS"})
                    DbTable.Rows.Add(New Object() {"PST"})
                    DbTable.Rows.Add(New Object() {"RED"})
                    DbTable.Rows.Add(New Object() {"REP"})
                    DbTable.Rows.Add(New Object() {"RET"})
                    DbTable.Rows.Add(New Object() {"SPD"})
                    DbTable.Rows.Add(New Object() {"SSP"})
                    DbTable.Rows.Add(New Object() {"SST"})
                    DbTable.Rows.Add(New Object() {"TIM"})
                    DbTable.Rows.Add(New Object() {"WTE"})
                    DbTable.Rows.Add(New Object() {"WTP"})
                End If

                ' Speed choices are the strings "1" to "4" and timer choices the strings "0" to
                ' "3". The X and Y columns share these same DataTable instances, so editing a
                ' table changes the dropdowns of both axes.
                Dim DbSpeedTable As New DataTable("SpeedTable")
                DbSpeedTable.Columns.Add("Value", GetType(System.String))
                DbSpeedTable.Rows.Add(New Object() {"1"})
                DbSpeedTable.Rows.Add(New Object() {"2"})
                DbSpeedTable.Rows.Add(New Object() {"3"})
                DbSpeedTable.Rows.Add(New Object() {"4"})

                Dim DbTimerTable As New DataTable("TimerTable")
                DbTimerTable.Columns.Add("Value", GetType(System.String))
                DbTimerTable.Rows.Add(New Object() {"0"})
                DbTimerTable.Rows.Add(New Object() {"1"})
                DbTimerTable.Rows.Add(New Object() {"2"})
                DbTimerTable.Rows.Add(New Object() {"3"})
                ' The end-point table pairs a display text with an Id. The Id column is typed
                ' String, so the 0 and 1 given below are held as "0" and "1".
                Dim DbEndPTable As New DataTable("EndPTable")
                DbEndPTable.Columns.Add("Value", GetType(System.String))
                DbEndPTable.Columns.Add("Id", GetType(System.String))
                DbEndPTable.Rows.Add(New Object() {"Off", 0})
                DbEndPTable.Rows.Add(New Object() {"On", 1})

                ''データグリッドビューコントロールからラベル列の設定
                DgvData = New DataGridViewTextBoxColumn
                DgvData.Name = "Label"
                DgvData.HeaderText = "Label"
                DgvData.Width = DgvLabelWidth 'プログラミングマニュアル
                .Columns.Add(DgvData)


                ''データグリッドビューコントロールからコマンド列の設定
                DgvCmd.HeaderText = "Cmd"
                ' With AutoComplete off, typing in a command cell does not jump to a matching list
                ' entry.
                DgvCmd.AutoComplete = False
                DgvCmd.MaxDropDownItems = 15 '15 items
                DgvCmd.Width = DgvCmdWidth 'プログラミングマニュアル
                DgvCmd.Name = "CmdX"
                DgvCmd.DataPropertyName = "CmdX"
                DgvCmd.DataSource = cmdtable
                DgvCmd.DisplayMember = "Value"
                .Columns.Add(DgvCmd)


                ''データグリッドビューコントロールからデータ列の設定
                DgvData = New DataGridViewTextBoxColumn
                DgvData.Name = "DataX"
                DgvData.HeaderText = "Data"
                DgvData.Width = DgvDataWidth 'プログラミングマニュアル
                .Columns.Add(DgvData)


                ''データグリッドビューコントロールからアーク用スピード列の設定
                DgvArcSpeed = New DataGridViewComboBoxColumn
                DgvArcSpeed.Name = "SpeedX"
                DgvArcSpeed.HeaderText = "Speed"
                DgvArcSpeed.Width = DgvSpeedWidth 'プログラミングマニュアル
                DgvArcSpeed.DataPropertyName = "SpeedX"
                DgvArcSpeed.DataSource = DbSpeedTable
                DgvArcSpeed.DisplayMember = "Value"
                .Columns.Add(DgvArcSpeed)


                ''データグリッドビューコントロールからタイマー列の設定
                DgvArcTimer = New DataGridViewComboBoxColumn
                DgvArcTimer.Name = "TimerX"
                DgvArcTimer.HeaderText = "Timer"
                DgvArcTimer.Width = DgvTimerWidth 'プログラミングマニュアル
                DgvArcTimer.DataPropertyName = "TimerX"
                DgvArcTimer.DataSource = DbTimerTable
                DgvArcTimer.DisplayMember = "Value"
                .Columns.Add(DgvArcTimer)


                'データグリッドビューコントロールからエンドポイント用設定(非表示)
                DgvEndP = New DataGridViewComboBoxColumn
                DgvEndP.HeaderText = "EndP"
                DgvEndP.Width = DgvEndPWidth 'プログラミングマニュアル
                DgvEndP.Name = "EndX"
                DgvEndP.DataPropertyName = "EndX"
                DgvEndP.DataSource = DbEndPTable
                ' With ValueMember set, the cell shows Off or On, but code reading the EndX value
                ' gets the Id text, "0" or "1".
                DgvEndP.ValueMember = "ID"
                DgvEndP.DisplayMember = "Value"
                .Columns.Add(DgvEndP)


                'IFコマンドデータ保持用
                DgvData = New DataGridViewTextBoxColumn
                ' This column has no width setting and is hidden at the end of setup. It still
                ' exists in every row, so a value can be kept per step without being shown.
                DgvData.Name = "DataPulseX"
                DgvData.HeaderText = "Data"
                .Columns.Add(DgvData)


                ' The Y group repeats the X layout with a Y suffix and is placed to the right of
                ' all X columns. It takes its commands from DbTable but shares the speed, timer
                ' and end-point tables with X.
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    'データグリッドビューコントロールからラベル列の設定
                    DgvData = New DataGridViewTextBoxColumn
                    DgvData.Name = "LabelY"
                    DgvData.HeaderText = "Label"
                    DgvData.Width = DgvLabelWidth 'プログラミングマニュアル
                    .Columns.Add(DgvData)

                    ''データグリッドビューコントロールからコマンド列の設定
                    DgvCmd = New DataGridViewComboBoxColumn
                    DgvCmd.HeaderText = "Cmd"
                    DgvCmd.AutoComplete = False
                    DgvCmd.MaxDropDownItems = 15 '15 items
                    DgvCmd.Width = DgvCmdWidth 'プログラミングマニュアル
                    DgvCmd.Name = "CmdY"
                    DgvCmd.DataPropertyName = "CmdY"
                    DgvCmd.DataSource = DbTable
                    DgvCmd.DisplayMember = "Value"
                    .Columns.Add(DgvCmd)


                    ''データグリッドビューコントロールからデータ列の設定
                    DgvData = New DataGridViewTextBoxColumn
                    DgvData.Name = "DataY"
                    DgvData.HeaderText = "Data"
                    DgvData.Width = DgvDataWidth 'プログラミングマニュアル
                    .Columns.Add(DgvData)

                    ''データグリッドビューコントロールからアーク用スピード列の設定
                    DgvArcSpeed = New DataGridViewComboBoxColumn
                    DgvArcSpeed.Name = "SpeedY"
                    DgvArcSpeed.HeaderText = "Speed"
                    DgvArcSpeed.Width = DgvSpeedWidth 'プログラミングマニュアル
                    DgvArcSpeed.DataPropertyName = "SpeedY"
                    DgvArcSpeed.DataSource = DbSpeedTable
                    DgvArcSpeed.DisplayMember = "Value"
                    .Columns.Add(DgvArcSpeed)

                    ''データグリッドビューコントロールからタイマー列の設定
                    DgvArcTimer = New DataGridViewComboBoxColumn
                    DgvArcTimer.Name = "TimerY"
                    DgvArcTimer.HeaderText = "Timer"
                    DgvArcTimer.Width = DgvTimerWidth 'プログラミングマニュアル
                    DgvArcTimer.DataPropertyName = "TimerY"
                    DgvArcTimer.DataSource = DbTimerTable
                    DgvArcTimer.DisplayMember = "Value"
                    .Columns.Add(DgvArcTimer)

                    'データグリッドビューコントロールからエンドポイント用設定(非表示)
                    DgvEndP = New DataGridViewComboBoxColumn
                    DgvEndP.HeaderText = "EndP"
                    DgvEndP.Width = DgvEndPWidth 'プログラミングマニュアル
                    DgvEndP.Name = "EndY"
                    DgvEndP.DataPropertyName = "EndY"
                    DgvEndP.DataSource = DbEndPTable
                    DgvEndP.ValueMember = "ID"
                    DgvEndP.DisplayMember = "Value"
                    .Columns.Add(DgvEndP)

                    'IFコマンドデータ保持用
                    DgvData = New DataGridViewTextBoxColumn
                    DgvData.Name = "DataPulseY"
                    DgvData.HeaderText = "Data"
                    .Columns.Add(DgvData)

                End If

                ' Creates exactly 1000 rows, indices 0 to 999. Adding and deleting rows is turned
                ' off below, so user edits never change this count.
                For i As Integer = 0 To 999
                    .Rows.Add()
                Next

                ' Turning sorting off keeps rows in the order they were entered, so a header click
                ' can never reorder program steps.
                For Each iColumn As System.Windows.Forms.DataGridViewColumn In .Columns
                    iColumn.SortMode = DataGridViewColumnSortMode.NotSortable
                Next
                ' Header height and row-header width are fixed, so the widths set from the
                ' Dgv*Width values are not changed by auto-sizing.
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                ' Row count, column widths and row heights are locked, so the grid keeps 1000 rows
                ' and the widths assigned above.
                .AllowUserToAddRows = False     '追加禁止
                .AllowUserToResizeColumns = False 'Column Resize禁止
                .AllowUserToResizeRows = False  'Row Resize禁止
                .AllowUserToDeleteRows = False  'Row Delete禁止
                ' RowHeaderSelect lets a click on a row header select the whole row, while a click
                ' on a cell still selects one cell.
                .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
                '選択セルとなった場合の背景色
                .DefaultCellStyle.SelectionBackColor = Color.SkyBlue
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Copying puts cell text on the clipboard without a header row.
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
                .RowHeadersWidth = DgvRowHeaderWidth

                ' The pulse-data columns are hidden only after setup is complete. DataPulseY
                ' exists only in two-axis mode, and looking it up by name in any other mode would
                ' fail, hence the gExecMode check.
                .Columns.Item("DataPulseX").Visible = False

                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    .Columns.Item("DataPulseY").Visible = False
                End If

            End With

        Catch ex As Exception
            ' The message is logged and the same exception is rethrown with its original stack
            ' trace, so setup failures are not swallowed.
            Console.WriteLine(ex.Message)
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Runs when the form is first displayed. The order is configuration values, then the fixed
    ''' gray buttons, then the mode-dependent colors, then enabled states, so colors and enablement
    ''' match OperationMode at the moment the form appears.
    ''' </summary>
    Private Sub FrmProgram_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

        Call ShowConfigParameter()
        Call SetButtonBackColor()
        Call SetButtonBackColor(OperationMode)
        Call SetButtonEnable()

        ' In two-axis mode, the per-axis run checkboxes and the test-run checkbox are shown and
        ' enabled. PnlMode is enlarged to 308 by 43, and ChkModeEdit moves to 203,5 to make room
        ' for them. In any other mode these controls are only disabled, and their visibility and
        ' the panel layout stay as the designer set them.
        If gExecMode = SharedEnum.ExecMode.TwoAxes Then
            RunX_CheckBox.Visible = True
            RunY_CheckBox.Visible = True
            PnlMode.Width = 308
            PnlMode.Height = 43
            ChkModeEdit.Left = 203
            ChkModeEdit.Top = 5
            ChkTestModeRun.Visible = True
            RunX_CheckBox.Enabled = True
            RunY_CheckBox.Enabled = True
            ChkTestModeRun.Enabled = True
        Else
            RunX_CheckBox.Enabled = False
            RunY_CheckBox.Enabled = False
            ChkTestModeRun.Enabled = False
        End If

        ' The file-name label shows gUnitProgramName as it stands at show time.
        LblPrg_FileName.Text = gUnitProgramName

        ' Display texts are applied after the layout changes above, so they use the final control
        ' sizes.
        FrmProgram_Jpn_Language()

        ' Focus starts on the edit-mode checkbox rather than on the grid.
        ChkModeEdit.Focus()

    End Sub

    ''' <summary>
    ''' Paints the edit, list and file buttons gray, whatever the mode. Each button gets a ColorMode
    ''' and a BackColor taken from GetUpButtonBackColor with the same pattern. Keep the two paired
    ''' when changing a color, so the stored pattern and the painted color agree.
    ''' </summary>
    Private Sub SetButtonBackColor()

        With Me
            .BtnEditCut.ColorMode = SharedEnum.BtnColorPattern.Gray
            .BtnEditCut.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            .BtnEditCopy.ColorMode = SharedEnum.BtnColorPattern.Gray
            .BtnEditCopy.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            .BtnEditPaste.ColorMode = SharedEnum.BtnColorPattern.Gray
            .BtnEditPaste.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)

            .BtnEditUndo.ColorMode = SharedEnum.BtnColorPattern.Gray
            .BtnEditUndo.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            .BtnEditDelete.ColorMode = SharedEnum.BtnColorPattern.Gray
            .BtnEditDelete.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            .BtnEditInsert.ColorMode = SharedEnum.BtnColorPattern.Gray
            .BtnEditInsert.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)

            .BtnListCheck.ColorMode = SharedEnum.BtnColorPattern.Gray
            .BtnListCheck.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            .BtnListDownload.ColorMode = SharedEnum.BtnColorPattern.Gray
            .BtnListDownload.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            .BtnListUpload.ColorMode = SharedEnum.BtnColorPattern.Gray
            .BtnListUpload.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)

            .BtnFileOpen.ColorMode = SharedEnum.BtnColorPattern.Gray
            .BtnFileOpen.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
            .BtnFileSave.ColorMode = SharedEnum.BtnColorPattern.Gray
            .BtnFileSave.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)

        End With

    End Sub


    ''' <summary>
    ''' Sets run and close button colors from Mode. Mode 2 grays Run, Step, Pause and Stop; Mode 1
    ''' colors them green, blue, orange and red. The close button is gray in both. Any other value
    ''' changes nothing, including the absolute-position buttons, because the call to
    ''' SetButtonBackColorAbsPositionSet sits inside each branch.
    ''' </summary>
    Private Sub SetButtonBackColor(ByVal Mode As Integer)

        With Me
            If Mode = 2 Then
                .BtnRunRun.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnRunRun.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
                .BtnRunStep.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnRunStep.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
                .BtnRunPause.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnRunPause.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
                .BtnRunStop.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnRunStop.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)

                .BtnFileClose.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnFileClose.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
                Call SetButtonBackColorAbsPositionSet(Mode)
            ElseIf Mode = 1 Then
                .BtnRunRun.ColorMode = SharedEnum.BtnColorPattern.Green
                .BtnRunRun.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Green)
                .BtnRunStep.ColorMode = SharedEnum.BtnColorPattern.Blue
                .BtnRunStep.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Blue)
                .BtnRunPause.ColorMode = SharedEnum.BtnColorPattern.Orange
                .BtnRunPause.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Orange)
                .BtnRunStop.ColorMode = SharedEnum.BtnColorPattern.Red
                .BtnRunStop.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Red)

                .BtnFileClose.ColorMode = SharedEnum.BtnColorPattern.Gray
                .BtnFileClose.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)

                Call SetButtonBackColorAbsPositionSet(Mode)
            End If
        End With

    End Sub


    ''' <summary>
    ''' Colors the absolute-position set buttons on PFrmJogStatus the opposite way from the run
    ''' buttons: Mode 2 makes them blue and Mode 1 makes them gray. The XY and Y buttons are touched
    ''' only in two-axis mode. PFrmJogStatus must already exist when this is called, because its
    ''' buttons are used directly.
    ''' </summary>
    Private Sub SetButtonBackColorAbsPositionSet(ByVal Mode As Integer)

        With Me
            If Mode = 2 Then

                PFrmJogStatus.BtnJogAbsPositionSetX.ColorMode = SharedEnum.BtnColorPattern.Blue
                PFrmJogStatus.BtnJogAbsPositionSetX.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Blue)

                If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                    PFrmJogStatus.BtnJogAbsPositionSetXY.ColorMode = SharedEnum.BtnColorPattern.Blue
                    PFrmJogStatus.BtnJogAbsPositionSetXY.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Blue)

                    PFrmJogStatus.BtnJogAbsPositionSetY.ColorMode = SharedEnum.BtnColorPattern.Blue
                    PFrmJogStatus.BtnJogAbsPositionSetY.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Blue)
                End If

            ElseIf Mode = 1 Then
                PFrmJogStatus.BtnJogAbsPositionSetX.ColorMode = SharedEnum.BtnColorPattern.Gray
                PFrmJogStatus.BtnJogAbsPositionSetX.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
                If gExecMode = SharedEnum.ExecMode.TwoAxes Then

                    PFrmJogStatus.BtnJogAbsPositionSetXY.ColorMode = SharedEnum.BtnColorPattern.Gray
                    PFrmJogStatus.BtnJogAbsPositionSetXY.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)

                    PFrmJogStatus.BtnJogAbsPositionSetY.ColorMode = SharedEnum.BtnColorPattern.Gray
                    PFrmJogStatus.BtnJogAbsPositionSetY.BackColor = .GetUpButtonBackColor(SharedEnum.BtnColorPattern.Gray)
                End If
            End If
        End With

    End Sub


    ''' <summary>
    ''' Enables one button set according to OperationMode. Run enables the four run buttons and
    ''' disables the edit, list and file buttons and the X absolute-position button; Edit does the
    ''' reverse. Any other OperationMode leaves every enabled state as it was. The XY and Y
    ''' absolute-position buttons are never changed here.
    ''' </summary>
    Private Sub SetButtonEnable()

        With Me
            Select Case OperationMode
                Case SharedEnum.ProgramMode.Run

                    .BtnRunRun.Enabled = True
                    .BtnRunStep.Enabled = True
                    .BtnRunPause.Enabled = True
                    .BtnRunStop.Enabled = True
                    .BtnEditCut.Enabled = False
                    .BtnEditCopy.Enabled = False
                    .BtnEditPaste.Enabled = False
                    .BtnEditUndo.Enabled = False
                    .BtnEditInsert.Enabled = False
                    .BtnEditDelete.Enabled = False
                    .BtnListCheck.Enabled = False
                    .BtnListDownload.Enabled = False
                    .BtnListUpload.Enabled = False

                    .BtnFileOpen.Enabled = False
                    .BtnFileSave.Enabled = False
                    .BtnFileClose.Enabled = False
                    PFrmJogStatus.BtnJogAbsPositionSetX.Enabled = False

                Case SharedEnum.ProgramMode.Edit

                    .BtnRunRun.Enabled = False
                    .BtnRunStep.Enabled = False
                    .BtnRunPause.Enabled = False
                    .BtnRunStop.Enabled = False
                    .BtnEditCut.Enabled = True
                    .BtnEditCopy.Enabled = True
                    .BtnEditPaste.Enabled = True
                    .BtnEditUndo.Enabled = True
                    .BtnEditInsert.Enabled = True
                    .BtnEditDelete.Enabled = True
                    .BtnListCheck.Enabled = True
                    .BtnListDownload.Enabled = True
                    .BtnListUpload.Enabled = True

                    .BtnFileOpen.Enabled = True
                    .BtnFileSave.Enabled = True
                    .BtnFileClose.Enabled = True
                    PFrmJogStatus.BtnJogAbsPositionSetX.Enabled = True

            End Select
        End With

    End Sub

    Private Sub FrmProgram_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Only user-initiated closes are checked. Closes for other reasons, such as Windows
        ' shutdown or an Application.Exit call, skip the save prompt and leave EditFlg as it is.
        If e.CloseReason <> CloseReason.UserClosing Then
            Exit Sub
        End If

        Dim ret As Integer

        ''Run時閉じることは不可
        If RunModeStatus = SharedEnum.RunMode.NoRun AndAlso OperationMode = SharedEnum.ProgramMode.Edit Then


        Else
            ' The empty Then branch above means closing goes on only when nothing is running and
            ' the form is in Edit mode. Every other combination cancels the close.
            e.Cancel = True
            Exit Sub
        End If

        ''番外編動作中不可
        If mProgramTestModeFlag = True Then
            ' The close is also cancelled while mProgramTestModeFlag is set, even in Edit mode
            ' with nothing running.
            e.Cancel = True
            Exit Sub

        End If

        ' The save prompt runs only after the state checks pass. A result of 0 cancels the close
        ' and keeps EditFlg; 2 clears EditFlg and lets the form close.
        ret = Close_ConfirmProgramSave()

        If ret = 0 Then
            e.Cancel = True
            Exit Sub
        ElseIf ret = 2 Then

            EditFlg = False
            Exit Sub
        End If

        ' Reached for any result other than 0 or 2. It ends the same way as the 2 branch: EditFlg
        ' is cleared and the close goes ahead.
        EditFlg = False


    End Sub

End Class
