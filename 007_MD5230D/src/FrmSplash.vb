''' <summary>
''' 起動画面（アプリケーションのメインフォーム）
''' 共通テーブルを作成してから MDI メイン画面を開き、メイン画面が閉じるまで非表示で残る。
''' （ShutdownMode = AfterMainFormCloses のため、この画面が閉じるとアプリケーションが終了する）
''' </summary>
Public Class FrmSplash

    Private Sub FrmSplash_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' A failure in any setup step is reported, but startup still goes on to Shown and opens
        ' the main window.
        Try
            LblTitle.Text = AnAxisApplicationName
            LblVersion.Text = "Version " & My.Application.Info.Version.ToString()

            'メッセージテーブル
            PoPUpJpnEngNameTable.PopupErrorMessageTable_Creation()
            gMessage = New ShowMessage
            'プログラムテーブル
            ProgramGrid.CreateProgramTable()
            '未接続のシリアルポート（接続は FrmJogStatus が行う）
            gSerialPort = New SerialportEx
        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            MessageBox.Show(ex.Message & vbCrLf & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub FrmSplash_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Refresh and then DoEvents paint the title and version before FrmMDIMain.Show runs.
        Me.Refresh()
        'ラベルを描いてから（メイン画面の接続は描画を待たせる）
        Application.DoEvents()
        'メイン画面を開き、閉じられたらこの画面も閉じる
        AddHandler FrmMDIMain.FormClosed, AddressOf FrmMDIMain_FormClosed
        ' The handler is attached before Show so that the main window's close is never missed.
        FrmMDIMain.Show()
        ' Hidden rather than closed, because closing this form ends the application.
        Me.Hide()
    End Sub

    Private Sub FrmMDIMain_FormClosed(sender As Object, e As FormClosedEventArgs)
        Me.Close()
    End Sub

End Class
