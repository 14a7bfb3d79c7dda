Imports System.ComponentModel

''' <summary>
''' 転送中の進捗表示ダイアログ
''' 渡された DoWork 処理を BgwWait で実行し、処理が終わると閉じる。
''' </summary>
Public Class FrmProgressDialog

    ''' <summary>
    ''' Held from construction until Shown, when it is passed to RunWorkerAsync and reaches the
    ''' DoWork handler as e.Argument.
    ''' </summary>
    Private ReadOnly mWorkArgument As Object

    ''' <summary>
    ''' </summary>
    ''' <param name="Title">ダイアログのタイトル</param>
    ''' <param name="DoWork">BgwWait で実行する処理（ReportProgress で進捗を通知する）</param>
    ''' <param name="Argument">DoWork に渡す引数</param>
    Public Sub New(ByVal Title As String, ByVal DoWork As DoWorkEventHandler, ByVal Argument As Object)
        InitializeComponent()
        Me.Text = Title
        mWorkArgument = Argument
        ' The caller's handler is attached here, before the form is shown, so it is in place when
        ' Shown starts the worker.
        AddHandler BgwWait.DoWork, DoWork
    End Sub

    Private Sub FrmProgressDialog_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Starting on Shown, not in the constructor, means the work begins only once the dialog is
        ' on screen.
        BgwWait.RunWorkerAsync(mWorkArgument)
    End Sub

    Private Sub BgwWait_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles BgwWait.ProgressChanged
        ' The label shows the state object passed to ReportProgress, not its percentage.
        LblProgress.Text = CStr(e.UserState)
    End Sub

    Private Sub BgwWait_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BgwWait.RunWorkerCompleted
        ' An exception thrown in DoWork arrives here as e.Error, and the caller's ShowDialog
        ' returns Abort instead of OK.
        If e.Error IsNot Nothing Then
            Console.WriteLine(e.Error.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Me.DialogResult = DialogResult.Abort
        Else
            Me.DialogResult = DialogResult.OK
        End If
        ' IsBusy is already False here, so FormClosing lets this close through.
        Me.Close()
    End Sub

    ''' <summary>
    ''' 転送が終わるまで閉じない
    ''' </summary>
    Private Sub FrmProgressDialog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close attempted while the worker still runs is cancelled, including one from the
        ' user.
        If BgwWait.IsBusy Then e.Cancel = True
    End Sub

End Class
