' Fills a version dialog when it is shown: the assembly version and the global application name go
' into labels, and the OK button gets a gray pattern. Clicking OK hides and closes the form.
Imports MD5230D.Globals
Imports System.Windows.Forms

Public Class FrmVersionInformation

    Private Sub FrmVersionInformation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = True
    End Sub

    Private Sub FrmVersionInformation_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Visible = True
        BtnOk.ColorMode = SharedEnum.BtnColorPattern.Gray
        ' An empty color clears any explicit back color, so the button falls back to its inherited
        ' default rather than a fixed one.
        BtnOk.BackColor = Drawing.Color.Empty

        'アプリケーションのバージョヨン設定
        LblApplicationVersion.Text = My.Application.Info.Version.ToString

        ' gApplicationName comes from the imported Globals module.
        LblName.Text = gApplicationName

        FrmVersionInformation_Jpn_Language()
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Me.Visible = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets Japanese captions and fonts on the form title, group box and two title labels when the
    ''' local flag is True.
    ''' </summary>
    Public Sub FrmVersionInformation_Jpn_Language()
        Dim cJapanese As Boolean = False
        If cJapanese Then
            Me.Text = "バージョン情報"                                      'Version Information
            GbxVersion.Font = New Font("メイリオ", 9, FontStyle.Regular)
            GbxVersion.Text = "ＭＤバージョン情報"                          'MD Version Information
            LblApplicationVersionTitle.Font = New Font("メイリオ", 8, FontStyle.Regular)
            LblApplicationVersionTitle.Text = "ＭＤ操作ツールバージョン"    'MD Operation Tool Version
            LblFirmwareVersionTitle.Font = New Font("メイリオ", 8, FontStyle.Regular)
            LblFirmwareVersionTitle.Text = "ＭＤファームウェアバージョン"   'MD Unit Firmware Version
        End If
    End Sub
End Class
