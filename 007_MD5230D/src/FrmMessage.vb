''' <summary>
''' 保存確認メッセージ（はい／いいえ／キャンセル）
''' PushButton: 1 = キャンセル（戻る）, 2 = 保存しない, 3 = 保存する
''' </summary>
Public Class FrmMessage

    ''' <summary>
    ''' 表示するメッセージ
    ''' </summary>
    Public Property MessageText As String
        Get
            ' The text lives only in the label, so reading it returns whatever the label currently
            ' shows.
            Return LblMessage.Text
        End Get
        Set(ByVal value As String)
            LblMessage.Text = value
        End Set
    End Property

    ''' <summary>
    ''' 押されたボタン（閉じるボックスで閉じた場合は 1 = キャンセル）
    ''' </summary>
    Public Property PushButton As Integer

    ''' <summary>
    ''' 表示のたびにキャンセルで初期化する（同じインスタンスを繰り返し ShowDialog するため）
    ''' </summary>
    Private Sub FrmMessage_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires on hide, so the reset runs only when the form is shown.
        If Me.Visible Then
            ' Without this reset, closing by the box would report the previous showing's answer.
            PushButton = 1
            BtnYes.Focus()
        End If
    End Sub

    Private Sub BtnYes_Click(sender As Object, e As EventArgs) Handles BtnYes.Click
        PushButton = 3
        ' Closing ends ShowDialog, after which the caller reads PushButton.
        Me.Close()
    End Sub

    Private Sub BtnNo_Click(sender As Object, e As EventArgs) Handles BtnNo.Click
        PushButton = 2
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        PushButton = 1
        Me.Close()
    End Sub

End Class
