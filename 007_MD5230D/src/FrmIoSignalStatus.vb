' Declares the disposal override and the state of a form that shows I/O signal status: integer
' on/off fields for each signal, three status image file names, two System.Threading timers with
' their callbacks, and a thread with its flags.
Imports System.Threading
Imports ButtonEx

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmIoSignalStatus
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナーで生成されたコード "
    
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the components
        ' container throws.
        Try
            If disposing Then
                ' The container is Nothing when the form holds no designer components, so this
                ' check avoids a null reference.
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

#End Region

    Private _SignalOut0X As Integer     '0 : ＯＦＦ,1 : ON
    Private _SignalOut1X As Integer     '0 : ＯＦＦ,1 : ON
    Private _SignalOut0Y As Integer     '0 : ＯＦＦ,1 : ON
    Private _SignalOut1Y As Integer     '0 : ＯＦＦ,1 : ON
    Private _SignalDriveX As Integer    '0 : ＯＦＦ,1 : ON
    Private _SignalErrorX As Integer    '0 : ＯＦＦ,1 : ON
    Private _SignalDriveY As Integer    '0 : ＯＦＦ,1 : ON
    Private _SignalErrorY As Integer    '0 : ＯＦＦ,1 : ON
    Private _SignalPower As Integer     '0 : ＯＦＦ,1 : ON
    Private _SignalDriveErrorX As Integer     '0 : ＯＦＦ,1 : ON
    Private _SignalDriveErrorY As Integer     '0 : ＯＦＦ,1 : ON

    Private _UnitId As String
    Private _UnitName As String

    ''' <summary>
    ''' These are bare file names with no directory.
    ''' </summary>
    Private Const ImageConditionNon As String = "ConditionGray.png"
    Private Const ImageConditionError As String = "ConditionRed.png"
    Private Const ImageConditionOk As String = "ConditionBlue.png"

    ''' <summary>
    ''' System.Threading.Timer runs its callback on a thread-pool thread, not the UI thread, and
    ''' each of the two timers has its own callback.
    ''' </summary>
    Private mMainTimerDelegate As TimerCallback
    Private mMainTimerDelegateY As TimerCallback
    Private mMainTimer As System.Threading.Timer
    Private mMainTimerY As System.Threading.Timer

    Private mInOutSignalStatusFlg As Boolean
    Private mInOutSignalStatusThread As Thread

    Private DoWorkEnd As Boolean

End Class
