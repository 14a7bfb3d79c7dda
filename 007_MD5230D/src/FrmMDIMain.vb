' Holds the designer-side part of the main form: release of designer components on disposal, the
' menu items declared WithEvents, and Win32 declarations used by the rest of the class.
' GetSystemMetrics and its index constants give screen, frame, menu and caption measurements, and
' the shared size fields are there to keep such values where other code can read them without a
' form instance. Shared references to the jog-status and program forms let other code reach those
' windows through the class name.
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Management


Partial Public Class FrmMDIMain
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Form disposal run even if disposing the designer
        ' container throws, so the window handle is still released.
        Try
            ' Managed components are released only on an explicit Dispose (disposing True); during
            ' finalization other managed objects may already be gone, so only the base class
            ' cleans up. components stays Nothing when the form has no non-control components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles attach to these items; assigning a new item
    ''' to a field moves its handlers to that item.
    ''' </summary>
    Friend WithEvents TsmiClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsmiExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiProgram As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiInputOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiConsole As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiEncoderScale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiAxisScale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiPulse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiMm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiUm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiInch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiSpeed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiParameter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiHomeSearchMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiSplitPulse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiDowmload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsmiDownloadProgramX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiDownloadConfigurationX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiDownloadAllX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiFactorySetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiProgramClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiConfigrationClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiShipmentState As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiUnitName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphicsPositionTracingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphicsGridMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XGridMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YGridMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiDeg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiAxisScaleY As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiPulseY As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiMmY As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiUmY As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiInchY As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiDegY As System.Windows.Forms.ToolStripMenuItem

    '使用API操作
    Declare Function GetInputState Lib "USER32" () As Long
    ''' <summary>
    ''' Sleep blocks the calling thread for the given milliseconds, so on the UI thread the form
    ''' neither repaints nor handles input until it returns.
    ''' </summary>
    Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    '使用API取系統資訊
    Public Declare Function GetSystemMetrics Lib "User32" (ByVal nIndex As Integer) As Integer
    ''' <summary>
    ''' Index values passed as nIndex to GetSystemMetrics; each selects one system measurement or
    ''' setting, for example SM_CXSCREEN the primary screen width in pixels and SM_CYMENU the height
    ''' of a single-line menu bar.
    ''' </summary>
    Public Const SM_CMOUSEBUTTONS = 43
    Public Const SM_CXFULLSCREEN = 16
    Public Const SM_CXSCREEN = 0
    Public Const SM_CYCAPTION = 4
    Public Const SC_CYCURSOR = 14
    Public Const SM_CYICON = 12
    Public Const SM_CYSCREEN = 1
    Public Const SM_MOUSEPRESENT = 19
    Public Const SM_SWAPBUTTON = 23
    Public Const SM_CXSIZE = 30
    Public Const SM_CYSIZE = 31
    Public Const SM_CXFRAME = 32
    Public Const SM_CYFRAME = 33
    Public Const SM_CYMENU = 15

    ''' <summary>
    ''' Shared fields hold one set of values for every instance of the form; they read 0 until some
    ''' code assigns them.
    ''' </summary>
    Public Shared SM_CXSCREENE_size As Integer
    Public Shared SM_CXFRAME_size As Integer
    Public Shared SM_CYFRAME_size As Integer
    Public Shared SM_CYMENU_size As Integer
    Public Shared SM_CYCAPTION_size As Integer

    ''' <summary>
    ''' Declared with Dim, so private to each form instance and 0 when the form is constructed.
    ''' </summary>
    Dim mCloseExecuteCnt As Integer

    ''' <summary>
    ''' These shared references are Nothing until assigned, so callers must check before use; being
    ''' Shared, they are not tied to the life of any one FrmMDIMain instance.
    ''' </summary>
    Public Shared mFrmJogStatus As FrmJogStatus
    Public Shared mFrmProgram As FrmProgram


End Class
