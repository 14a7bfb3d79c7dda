' Program-editor form state and load: properties expose per-axis (X and Y) run status, pause line,
' previous line and next-step values, plus edit and event-cancel flags, each over a backing field.
' The constructor sizes the save-info buffers and undo manager, builds the designer controls,
' keeps the jog status form, then resets message, undo table and base position. Load switches to
' edit mode, saves jog button info, fills the grid for X (and Y in two-axis mode), sets each row's
' cell status, and only then sets the loaded flags. When Moveable is False, WndProc blocks window
' moves.
Imports System.ComponentModel
Imports MD5230D.UndoRedo
Imports GrapeCity.Win.MultiTouch

Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

    Public WithEvents DgvProgram As System.Windows.Forms.DataGridView
    Public WithEvents LblYAxisOkGray As System.Windows.Forms.Label
    Public WithEvents LblYAxisOkRed As System.Windows.Forms.Label
    Public WithEvents LblXAxisOkGray As System.Windows.Forms.Label
    Public WithEvents LblXAxisOkRed As System.Windows.Forms.Label
    Public WithEvents LblYAxisLabel As System.Windows.Forms.Label
    Private WithEvents GcZoom1 As GrapeCity.Win.MultiTouch.GcZoom

    ''' <summary>
    ''' The setter ignores Nothing, so once a form is stored it cannot be cleared, and assigning
    ''' Nothing keeps the previous one.
    ''' </summary>
    Public Property PFrmJogStatus() As FrmJogStatus
        Get
            Return _FrmJogStatus
        End Get
        Set(value As FrmJogStatus)
            If value IsNot Nothing Then _FrmJogStatus = value
        End Set
    End Property

    Public Property EventCencelFlg() As Boolean
        Get
            Return _mEventCancelFlg
        End Get
        Set(value As Boolean)
            _mEventCancelFlg = value
        End Set
    End Property

    Public Property ExecProgramNextStepX() As Integer
        Get
            Return _mExecProgramNextStepX
        End Get
        Set(value As Integer)
            _mExecProgramNextStepX = value
        End Set
    End Property

    Public Property ExecProgramNextStepY() As Integer
        Get
            Return _mExecProgramNextStepY
        End Get
        Set(value As Integer)
            _mExecProgramNextStepY = value
        End Set
    End Property

    Public Property ProgramPauseLineNoX() As Integer
        Get
            Return _mRunModePauseLineNoX
        End Get
        Set(value As Integer)
            _mRunModePauseLineNoX = value
        End Set
    End Property

    Public Property ProgramPauseLineNoY() As Integer
        Get
            Return _mRunModePauseLineNoY
        End Get
        Set(value As Integer)
            _mRunModePauseLineNoY = value
        End Set
    End Property

    Public Property OperationMode() As Integer
        Get
            Return _mOperationMode
        End Get
        Set(value As Integer)
            _mOperationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the X-axis field; the Y-axis value has its own property, RunModeStatusY.
    ''' </summary>
    Public Property RunModeStatus() As Integer
        Get
            Return _mRunModeStatusX
        End Get
        Set(value As Integer)
            _mRunModeStatusX = value
        End Set
    End Property

    Public Property RunModeStatusY() As Integer
        Get
            Return _mRunModeStatusY
        End Get
        Set(value As Integer)
            _mRunModeStatusY = value
        End Set
    End Property

    Public Property EditFlg() As Boolean
        Get
            Return _mEditFlg
        End Get
        Set(value As Boolean)
            _mEditFlg = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by the run-mode "old line" fields, so ProgramOldLineNoX and ProgramOldLineNoY read
    ''' and write the same values as those fields.
    ''' </summary>
    Public Property ProgramOldLineNoX() As Integer
        Get
            Return _mRunModeOldLineNoX
        End Get
        Set(value As Integer)
            _mRunModeOldLineNoX = value
        End Set
    End Property

    Public Property ProgramOldLineNoY() As Integer
        Get
            Return _mRunModeOldLineNoY
        End Get
        Set(value As Integer)
            _mRunModeOldLineNoY = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to True, so windows move normally unless code or the designer sets it to False.
    ''' </summary>
    <Category("配置 "), DefaultValue(True), Description("フォームが移動することが可能かどうかを判断します。")>
     Public Property Moveable() As Boolean = True

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' 0x112 is WM_SYSCOMMAND and 0xF010 is SC_MOVE; the low four bits of WParam are masked off
        ' because Windows uses them internally, so both title-bar drags and the system-menu Move
        ' match.
        If Not Moveable AndAlso m.Msg = &H112 AndAlso
            (m.WParam.ToInt32() And &HFFF0) = &HF010 Then
            ' Returning without calling the base procedure drops the move command, while every
            ' other message still reaches MyBase.WndProc.
            Return
        End If

        MyBase.WndProc(m)
    End Sub

    Public Sub New(frm As FrmJogStatus)

        ready_ButtonInfo = New Object
        mFrmMDIMain = New FrmMDIMain
        ' The undo manager is created before InitializeComponent, so it exists before any
        ' designer-raised event runs.
        mUndoCommand = New UndoCommandManager(5)
        DataGridViewComboBox = Nothing
        ' VB array bounds are upper indices, so (6) gives 7 elements (0 to 6), (4) gives 5, (3)
        ' gives 4, (8) gives 9 and (2) gives 3.
        SpeedSelect_SaveInfo = New SpeedSelect_Str(6) {}
        HomeSearch_SaveInfo = New HomeSearch_Str(4) {}
        Jog_DriveMode_SaveInfo = New Jog_DriveMode_Str(3) {}
        Jog_DriveStart_SaveInfo = New Jog_DriveStart_Str(8) {}
        Jog_DriveStop_SaveInfo = New Jog_DriveStop_Str(3) {}
        Jog_ABS_PositionSet_SaveInfo = New Jog_ABS_PositionSet_Str(3) {}
        Jog_Preset_Position_SaveInfo = New Jog_Preset_Str(3) {}
        Jog_SplitPulse_SaveInfo = New Jog_SplitPulse_Str(4) {}
        Jog_MotorFree_SaveInfo = New Jog_MotorFree_Str(2) {}

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.PFrmJogStatus = frm

        Call InitializeForm()
    End Sub

    Private Sub InitializeForm()
        mMessage = New ShowMessage
        ' ReDim with 20 gives 21 slots, indices 0 to 20, and drops any earlier contents.
        ReDim mUndoTable(20)
        mBasePos = 0
    End Sub

    Private Sub frmProgram_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Disposed in Finally, so it is released whether the load succeeds or throws.
        Dim showPrgm As New ProgramGrid
        Try
            Dim xIndex As Integer
            Dim yIndex As Integer

            mLoadFlg = False
            ' Both flags stay in their loading state until the last lines of the Try. If any step
            ' throws, the Catch logs and shows the error, and mLoadFlg stays False and EventCencelFlg
            ' stays True.
            EventCencelFlg = True

            mProgramSubFixedFlg = False
            ' -1 lies outside the grid rows 0 to 999 used below, so no row matches a pause line
            ' after load.
            Me.ProgramPauseLineNoX = -1
            Me.ProgramPauseLineNoY = -1
            Me.OperationMode = SharedEnum.ProgramMode.Run

            Call Drive_SelectProgramMode(SharedEnum.ProgramMode.Edit)
            Call JogStatus_ButtonInfoSave()

            Call SettingDataGridView()  'テーブルの設定をする
            Call ClearSpecifyComboBox()

            Call showPrgm.ShowProgram(Me)

            If (gExecMode = SharedEnum.ExecMode.TwoAxes) Then
                Call showPrgm.ShowProgramY(Me)
            End If

            ' Needs ShowProgram to have filled at least one row, or Item(0, 0) throws and the
            ' Catch runs.
            Me.DgvProgram.CurrentCell = Me.DgvProgram.Item(0, 0)  'デフォルト選択セル位置

            Call getSpecifyRow()

            Me.LblPrg_FileName.Text = gUnitProgramName        'オープンしたプログラム名をタイトルに表示

            ' Walks rows 0 to 999, so the grid must hold at least 1000 rows; a shorter grid throws
            ' here and leaves the form in its loading state.
            For xIndex = 0 To 999
                Call SetDgvCellStatus("X", Me.DgvProgram.Item("CmdX", xIndex).Value, xIndex)
            Next

            ' Matches the ShowProgramY call above: the Y column is only filled and styled in
            ' two-axis mode.
            If gExecMode = SharedEnum.ExecMode.TwoAxes Then
                For yIndex = 0 To 999
                    Call SetDgvCellStatus("Y", Me.DgvProgram.Item("CmdY", yIndex).Value, yIndex)
                Next
            End If

            ' Undo is initialized after all cells are filled and styled, so the loaded program
            ' becomes the undo starting point.
            Call InitializeUndo()
            mLoadFlg = True
            EventCencelFlg = False

        Catch exp As Exception
            Console.WriteLine(exp.Message)
            ' The caption shows the short application name, and the text adds the form type and
            ' the current method name found by reflection, such as "FrmProgram::frmProgram_Load".
            MessageBox.Show(exp.Message & vbCrLf & Me.GetType().Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            showPrgm.Dispose()

        End Try
    End Sub

    Private Sub Drive_SelectProgramMode(ByVal SelectPrgMode As Short)

        ' Until Load finishes, mLoadFlg is False, so the initial mode switch always runs. After
        ' Load, the switch is skipped when CheckActionConditions(ConnectNoPrgm) fails.
        If (Not ComPort.CheckActionConditions(SharedEnum.ActionContition.ConnectNoPrgm)) AndAlso mLoadFlg Then
            Exit Sub
        End If

        ' Runs with the mode passed in; during Load that is always Edit.
        Call SelectProgramMode(SelectPrgMode)

    End Sub

End Class
