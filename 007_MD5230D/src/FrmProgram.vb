' Designer-side part of the program-editing form: it declares the form's buttons, labels, check
' boxes, group box and file-name text box, and holds the state fields the rest of the form works
' on. Dispose releases the designer's component container before handing off to the base form. The
' fields keep separate X and Y values for run status, pause line, previous line and next step,
' along with edit and load flags, undo state and saved jog settings.
Imports System.IO.File

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' Managed components are released only on an explicit Dispose(True), not on the
            ' finalizer path. The Nothing check covers a form that never created its container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of the class bind to these custom buttons'
    ''' events.
    ''' </summary>
    Friend WithEvents BtnRunStep As ButtonEx.ButtonEx
    Friend WithEvents BtnEditPaste As ButtonEx.ButtonEx
    Friend WithEvents BtnEditCopy As ButtonEx.ButtonEx
    Friend WithEvents BtnEditCut As ButtonEx.ButtonEx
    Friend WithEvents BtnEditDelete As ButtonEx.ButtonEx
    Friend WithEvents BtnEditUndo As ButtonEx.ButtonEx
    Friend WithEvents BtnEditInsert As ButtonEx.ButtonEx
    Friend WithEvents BtnFileClose As ButtonEx.ButtonEx
    Friend WithEvents BtnFileSave As ButtonEx.ButtonEx
    Friend WithEvents BtnFileOpen As ButtonEx.ButtonEx
    Friend WithEvents BtnRunStop As ButtonEx.ButtonEx
    Friend WithEvents LblFileLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblCmX_Title As System.Windows.Forms.Label
    Friend WithEvents LblCmY_Title As System.Windows.Forms.Label
    Friend WithEvents BtnListUpload As ButtonEx.ButtonEx
    Friend WithEvents BtnListDownload As ButtonEx.ButtonEx
    Friend WithEvents BtnListCheck As ButtonEx.ButtonEx
    Friend WithEvents RunX_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RunY_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ChkTestModeRun As System.Windows.Forms.CheckBox
    Friend WithEvents GbxUnit As System.Windows.Forms.GroupBox
    Friend WithEvents LblPrg_FileName As System.Windows.Forms.TextBox

#Region "メンバー変数"
    Private _FrmJogStatus As FrmJogStatus
    ''' <summary>
    ''' X and Y each get their own integer field, so the two sides' progress can be tracked
    ''' independently.
    ''' </summary>
    Private _mExecProgramNextStepX As Integer
    Private _mExecProgramNextStepY As Integer
    Private _mOperationMode As Integer
    Private _mRunModeStatusX As Integer
    Private _mRunModeStatusY As Integer
    Private _mRunModePauseLineNoX As Integer
    Private _mRunModePauseLineNoY As Integer
    Private _mEventCancelFlg As Boolean
    Private _mEditFlg As Boolean
    Private _mRunModeOldLineNoX As Integer
    Private _mRunModeOldLineNoY As Integer
    Private ReadOnly ready_ButtonInfo As Object
    Private mLoadFlg As Boolean
    Private mProgramSubFixedFlg As Boolean
    Private mFrmMDIMain As FrmMDIMain
    Private mFrmProgramSub As FrmProgramSub
    Private mFrmProgramSSP As FrmProgramSSP
    Private mMessage As ShowMessage
    'アンドゥ
    Private mUndoCommand As MD5230D.UndoRedo.UndoCommandManager
    '状態を保持するクラス
    Private mUndoMemento As MD5230D.UndoRedo.UndoMemento(Of ArrayList)
    '現在のデータグリッドのステータスを保持
    Private mGridArray As ArrayList

    ''' <summary>
    ''' Public, so other forms can read and change this count directly.
    ''' </summary>
    Public mCommandCount As Integer
    Private mfrmProgressDialog As FrmProgressDialog

    Private DataGridViewComboBox As DataGridViewComboBoxEditingControl

    ''' <summary>
    ''' Fixed widths for the grid's row header and six columns: 40+36+58+112+41+40+46 = 373 in
    ''' total.
    ''' </summary>
    Private Const DgvRowHeaderWidth As Integer = 40
    Private Const DgvLabelWidth As Integer = 36
    Private Const DgvCmdWidth As Integer = 58
    Private Const DgvDataWidth As Integer = 112
    Private Const DgvSpeedWidth As Integer = 41
    Private Const DgvTimerWidth As Integer = 40
    Private Const DgvEndPWidth As Integer = 46

    Private ColInfo As ColumnInfo

#End Region

#Region "ジョグ" ' 追加 2013/09/22 Start for V3.1.0.0②
    ''' <summary>
    ''' Saved jog settings are kept as arrays of structures, except the logic location counter
    ''' clear, which is a single structure. Only the speed select, home search and drive mode
    ''' entries are Public.
    ''' </summary>
    Public SpeedSelect_SaveInfo As SpeedSelect_Str()
    Private LogicLocationCounterPositionClear_SaveInfo As LogicLocationCounter_Str
    Public HomeSearch_SaveInfo As HomeSearch_Str()
    Public Jog_DriveMode_SaveInfo As Jog_DriveMode_Str()
    Private Jog_DriveStart_SaveInfo As Jog_DriveStart_Str()
    Private Jog_DriveStop_SaveInfo As Jog_DriveStop_Str()
    Private Jog_ABS_PositionSet_SaveInfo As Jog_ABS_PositionSet_Str()
    Private Jog_Preset_Position_SaveInfo As Jog_Preset_Str()
    Private Jog_SplitPulse_SaveInfo As Jog_SplitPulse_Str()
    Private Jog_MotorFree_SaveInfo As Jog_MotorFree_Str()
#End Region            ' 追加 2013/09/22 End

#Region "編集"
    'アンドゥ用
    Private mUndoTable() As UndoRedo

    Private mBasePos As Integer
    ''' <summary>
    ''' Limit of 20 kept with the undo table; as a Const it is fixed at compile time.
    ''' </summary>
    Private Const MemoryMaxCount As Integer = 20


#End Region

End Class
