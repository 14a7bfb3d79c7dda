' Partial Windows Forms class that adds two event-capable group boxes, a shared short application
' name and a thread-ending flag.
Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナ生成コード "

    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents GbxMotorFree As System.Windows.Forms.GroupBox
#End Region

    '共用変数
    Public Shared gApplicationNameShort As String = "MD5130D AP Sample A"        'このアプリケーション名( エラーログのログファイルに使用 )

    ''' <summary>
    ''' Auto-implemented flag that starts as False until some code sets it.
    ''' </summary>
    Public Property ThreadEnd As Boolean
End Class
