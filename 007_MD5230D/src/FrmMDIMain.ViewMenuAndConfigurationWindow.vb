' Handles the main window's View and Help menu actions and opens the shared configuration form at
' a chosen tab. The actions switch the Y-axis unit to degrees, toggle and reset the position
' trace, refresh the grid captions, show the firmware version, and build the child forms at
' startup. Most handlers work through the jog status child form (mFrmJogStatus) and the shared
' FrmJogStatus.mFrmConfiguration, and recreate the configuration form whenever it is Nothing or
' disposed. InitializeForm must run before the other handlers, because it creates the jog status,
' configuration and program forms that they dereference. Handlers with a Try block log errors to
' the console; some also show a message box, and InitializeForm rethrows.
Partial Public Class FrmMDIMain
    Inherits System.Windows.Forms.Form

    'Window border sizes

    Private Enum FrmConfigTab
        ''' <summary>
        ''' Members take the values 0 to 5 by position, and the configuration methods below pass
        ''' their TabIndex straight to TabConfig.SelectedIndex. UnitName (5) must therefore stay the
        ''' unit-name tab's index. Reordering the members would move the hidden Apply button to
        ''' another tab.
        ''' </summary>
        Mode
        Speed
        Parameter
        HomeSearChMode
        SplitPulse
        UnitName
    End Enum

    ''' <summary>
    ''' Makes degrees the Y-axis position unit on the menu, the jog status labels,
    ''' gOperationManagement and the configuration form. A visible configuration form then reloads
    ''' its values so they appear in the new unit.
    ''' </summary>
    Private Sub TsmiDegY_Click(sender As Object, e As EventArgs) Handles TsmiDegY.Click
        Try

            ' All sibling unit items are unchecked before degrees is checked, so the Y unit items
            ' act as a radio group with one checked entry.
            TsmiPulseY.Checked = False
            TsmiMmY.Checked = False
            TsmiUmY.Checked = False
            TsmiInchY.Checked = False
            TsmiDegY.Checked = True

            ' The labels get the bracketed "[deg]" while gOperationManagement gets the bare "deg".
            ' Code that reads either value must expect its own format.
            mFrmJogStatus.LblAxisScaleDriveStatusY.Text = "[deg]"
            mFrmJogStatus.LblAxisScaleJogY.Text = "[deg]"
            gOperationManagement.PositionUnitY = "deg"
            If (FrmJogStatus.mFrmConfiguration Is Nothing) OrElse (FrmJogStatus.mFrmConfiguration.IsDisposed = True) Then
                ' A closed configuration form is recreated here so the unit below and the pulse
                ' scale unit display always have a form to update.
                FrmJogStatus.mFrmConfiguration = New FrmConfiguration(mFrmJogStatus)
            End If
            ' The unit is read back from the label, so the configuration form receives "[deg]"
            ' with the brackets.
            FrmJogStatus.mFrmConfiguration.PositionUnitY = mFrmJogStatus.LblAxisScaleDriveStatusY.Text

            '運転結果のシーケンスパラメータ更新
            If (Not FrmJogStatus.mFrmConfiguration Is Nothing) AndAlso (Not FrmJogStatus.mFrmConfiguration.IsDisposed) Then
                ' A hidden configuration form is not refreshed here. Only a visible one re-reads
                ' its parameters and text box formats, so the open form shows the new unit at
                ' once.
                If FrmJogStatus.mFrmConfiguration.Visible = True Then
                    FrmJogStatus.mFrmConfiguration.SetInitParameters()
                    FrmJogStatus.mFrmConfiguration.SetInitTextBoxFormat()
                End If
            End If

            'コンフィグ再表示時のプレパルス設定を表示
            FrmJogStatus.mFrmConfiguration.PulseEncoderScaleCalculation_PulseScale_UnitDisplay()

        Catch ex As Exception
            ' Failures are logged to the console and also shown in a message box that names the
            ' class and method.
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message + vbNewLine + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '軌跡表示機能
    Private Sub GraphicsPositionTracingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GraphicsPositionTracingToolStripMenuItem.Click
        ' The menu check mark and the jog form's trace switch are flipped together, so they always
        ' agree.
        If Me.GraphicsPositionTracingToolStripMenuItem.Checked = True Then
            Me.GraphicsPositionTracingToolStripMenuItem.Checked = False
            mFrmJogStatus.mGraphicsPositionTraceSwitch = False
        Else
            Me.GraphicsPositionTracingToolStripMenuItem.Checked = True
            mFrmJogStatus.mGraphicsPositionTraceSwitch = True
        End If

        ' The trace state is reset on both switching on and switching off, so drawing restarts
        ' from an empty trace. Width, write pointer and count go to zero, and the buffers are
        ' cleared.
        mFrmJogStatus.PositionTraceWidth = 0
        mFrmJogStatus.mGraphicsPositionTraceWpt = 0
        mFrmJogStatus.mGraphicsPositionTraceCnt = 0
        ' The bound is inclusive, so the data and flag arrays need PositionTraceDataMax + 1 rows.
        ' This handler has no Try, so an index error would leave it.
        For i As Integer = 0 To mFrmJogStatus.PositionTraceDataMax
            mFrmJogStatus.mGraphicsPositionTraceData(i, 0) = 0
            mFrmJogStatus.mGraphicsPositionTraceData(i, 1) = 0
            mFrmJogStatus.mGraphicsPositionTraceFlag(i) = 0
        Next
        ' The width is zeroed above and then set here from PositionTraceWidthCmdCnt, so both width
        ' fields end up equal to that count.
        mFrmJogStatus.mGraphicsPositionTraceWidth = mFrmJogStatus.PositionTraceWidthCmdCnt
        mFrmJogStatus.PositionTraceWidth = mFrmJogStatus.PositionTraceWidthCmdCnt         '()幅
        mFrmJogStatus.OldPositionFlg = True
        mFrmJogStatus.OldPositionX = 0
        mFrmJogStatus.OldPositionY = 0

    End Sub

    'グラフィック・グリッド　X軸Y軸設定
    Private Sub GraphicsGridMenuItem_Click(sender As Object, e As EventArgs) Handles GraphicsGridMenuItem.Click
        ' The X and Y submenu captions copy the current grid text boxes, for example "X: 10" when
        ' TextGridX holds "10".
        Me.XGridMenuItem.Text = "X: " & mFrmJogStatus.TextGridX.Text
        Me.YGridMenuItem.Text = "Y: " & mFrmJogStatus.TextGridY.Text
    End Sub

    ''' <summary>
    ''' This does the same refresh as the click handler, so the captions are already current when
    ''' the submenu opens on hover.
    ''' </summary>
    Private Sub GraphicsGridMenuItem_MouseEnter(sender As Object, e As EventArgs) Handles GraphicsGridMenuItem.MouseEnter
        Me.XGridMenuItem.Text = "X: " & mFrmJogStatus.TextGridX.Text
        Me.YGridMenuItem.Text = "Y: " & mFrmJogStatus.TextGridY.Text
    End Sub

    ''' <summary>
    ''' Opens one version window. If a live window already exists, it is focused instead of creating
    ''' a second one.
    ''' </summary>
    Private Sub TsmiVersion_Click(sender As Object, e As EventArgs) Handles TsmiVersion.Click
        Try
            If (mFrmJogStatus.mFrmVersion Is Nothing) OrElse (mFrmJogStatus.mFrmVersion.IsDisposed = True) Then
                mFrmJogStatus.mFrmVersion = New FrmVersionInformation
                ' An empty destination shows a placeholder version. Otherwise the first two
                ' characters go to ComPort.GetUnitVersion, for example "03" from a text starting
                ' "03". Text shorter than two characters makes Substring throw, which the Catch
                ' reports.
                Select Case mFrmJogStatus.CmbDestination.Text
                    Case ""
                        mFrmJogStatus.mFrmVersion.LblFirmwareVersion.Text = "-.-.--.---"
                    Case Else
                        mFrmJogStatus.mFrmVersion.LblFirmwareVersion.Text = ComPort.GetUnitVersion(mFrmJogStatus.CmbDestination.Text.Substring(0, 2))
                End Select
                mFrmJogStatus.mFrmVersion.Show()
            Else
                mFrmJogStatus.mFrmVersion.Focus()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
            MessageBox.Show(ex.Message + vbNewLine + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name, gApplicationNameShort, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'ファームウェアバージョン表示
    Public Sub FirmwareVersionDisp()

        ' The Catch clause below names ex without As, so it reuses this local variable instead of
        ' declaring a new one.
        Dim ex As Exception

        ' The firmware label is refreshed only while the version window exists and is visible.
        ' Unlike TsmiVersion_Click, this passes the whole destination text to ComPort.GetFW_Ver,
        ' and failures go only to the console.
        Try
            'フォームが表示されていない場合は終了する
            If mFrmJogStatus.mFrmVersion Is Nothing OrElse mFrmJogStatus.mFrmVersion.IsDisposed = True Then
                Exit Sub
            End If
            If mFrmJogStatus.mFrmVersion.Visible = False Then
                'フォームが非表示の場合は終了する
            Else
                'フォームが表示中の場合はファームウェアバージョンを取得しデータグリッドに登録する
                mFrmJogStatus.mFrmVersion.LblFirmwareVersion.Text = ComPort.GetFW_Ver(mFrmJogStatus.CmbDestination.Text)
            End If
        Catch ex
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try


    End Sub

    ''' <summary>
    ''' Order matters here: the jog status form is created first, because the configuration and
    ''' program forms take it in their constructors. Its MdiParent and PFrmProgram are set before
    ''' Show.
    ''' </summary>
    Private Sub InitializeForm()
        Try

            Dim CloseFlg As Boolean = False
            mCloseExecuteCnt = 0
            mFrmJogStatus = New FrmJogStatus(Me)
            FrmJogStatus.mFrmConfiguration = New FrmConfiguration(mFrmJogStatus)

            mFrmProgram = New FrmProgram(mFrmJogStatus)

            mFrmJogStatus.MdiParent = Me
            mFrmJogStatus.PFrmProgram = mFrmProgram
            mFrmJogStatus.Show()

            ' The main window is sized to wrap the jog form. Width adds two frame widths plus 5;
            ' height adds two frame heights, the caption and menu heights, plus 10. For a 800×600
            ' jog form, frames of 4, caption 23 and menu 20, this gives 813×661.
            Me.Width = mFrmJogStatus.Width + (SM_CXFRAME_size * 2) + 5
            Me.Height = mFrmJogStatus.Height + (SM_CYFRAME_size * 2) + SM_CYCAPTION_size + SM_CYMENU_size + 10

        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType.Name & "::" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            ' The exception is rethrown after logging, so the caller sees the startup failure. The
            ' other handlers swallow or display their errors instead.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Brings up the configuration form on the given tab, after recreating it or the jog form if
    ''' closed, and fills it with the current units and unit identity. The form is restored to
    ''' normal and not top-most before Show.
    ''' </summary>
    Public Sub ShowFrmConfiguration(ByVal TabIndex As Integer)

        Try

            If (FrmJogStatus.mFrmConfiguration Is Nothing) OrElse (FrmJogStatus.mFrmConfiguration.IsDisposed = True) Then
                FrmJogStatus.mFrmConfiguration = New FrmConfiguration(mFrmJogStatus)
            End If

            If mFrmJogStatus Is Nothing OrElse mFrmJogStatus.IsDisposed = True Then
                mFrmJogStatus = New FrmJogStatus(Me)
            End If

            ' The Apply button is hidden and disabled only on the unit-name tab (5); every other
            ' tab shows and enables it.
            If TabIndex = FrmConfigTab.UnitName Then
                FrmJogStatus.mFrmConfiguration.BtnApply.Enabled = False
                FrmJogStatus.mFrmConfiguration.BtnApply.Visible = False
            Else
                FrmJogStatus.mFrmConfiguration.BtnApply.Enabled = True
                FrmJogStatus.mFrmConfiguration.BtnApply.Visible = True
            End If

            ' The units are copied from the jog labels on every call, so the radio buttons follow
            ' the units currently on display.
            FrmJogStatus.mFrmConfiguration.PositionUnit = mFrmJogStatus.LblAxisScaleDriveStatus.Text                  'radio button setting
            FrmJogStatus.mFrmConfiguration.PositionUnitY = mFrmJogStatus.LblAxisScaleDriveStatusY.Text
            FrmJogStatus.mFrmConfiguration.TabConfig.SelectedIndex = TabIndex
            ' The unit name combines Id and UnitName of gUnit(gUnitIndex), so Id "02" with name
            ' "Stage" becomes "02: Stage".
            FrmJogStatus.mFrmConfiguration.UnitId = gUnit(gUnitIndex).Id 'プロパティへのセット
            FrmJogStatus.mFrmConfiguration.UnitName = gUnit(gUnitIndex).Id & ": " & gUnit(gUnitIndex).UnitName 'プロパティへのセット
            ' Resetting TopMost and WindowState brings a minimized configuration form back to
            ' normal size when it is shown again.
            FrmJogStatus.mFrmConfiguration.TopMost = False
            FrmJogStatus.mFrmConfiguration.WindowState = FormWindowState.Normal
            FrmJogStatus.mFrmConfiguration.Show()

            If TabIndex = FrmConfigTab.UnitName Then
                FrmJogStatus.mFrmConfiguration.LabelUnitName.Focus()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same setup as ShowFrmConfiguration but leaves TopMost and WindowState alone, so the
    ''' form keeps whatever window state it already had.
    ''' </summary>
    Public Sub CmdCPG_ShowFrmConfiguration(ByVal TabIndex As Integer)

        Try

            If (FrmJogStatus.mFrmConfiguration Is Nothing) OrElse (FrmJogStatus.mFrmConfiguration.IsDisposed = True) Then
                FrmJogStatus.mFrmConfiguration = New FrmConfiguration(mFrmJogStatus)
            End If

            If mFrmJogStatus Is Nothing OrElse mFrmJogStatus.IsDisposed = True Then
                mFrmJogStatus = New FrmJogStatus(Me)
            End If

            If TabIndex = FrmConfigTab.UnitName Then
                FrmJogStatus.mFrmConfiguration.BtnApply.Enabled = False
                FrmJogStatus.mFrmConfiguration.BtnApply.Visible = False
            Else
                FrmJogStatus.mFrmConfiguration.BtnApply.Enabled = True
                FrmJogStatus.mFrmConfiguration.BtnApply.Visible = True
            End If

            FrmJogStatus.mFrmConfiguration.PositionUnit = mFrmJogStatus.LblAxisScaleDriveStatus.Text                  'radio button setting
            FrmJogStatus.mFrmConfiguration.PositionUnitY = mFrmJogStatus.LblAxisScaleDriveStatusY.Text
            FrmJogStatus.mFrmConfiguration.TabConfig.SelectedIndex = TabIndex
            FrmJogStatus.mFrmConfiguration.UnitId = gUnit(gUnitIndex).Id 'プロパティへのセット
            FrmJogStatus.mFrmConfiguration.UnitName = gUnit(gUnitIndex).Id & ": " & gUnit(gUnitIndex).UnitName 'プロパティへのセット
            FrmJogStatus.mFrmConfiguration.Show()

            If TabIndex = FrmConfigTab.UnitName Then
                FrmJogStatus.mFrmConfiguration.LabelUnitName.Focus()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares and shows the configuration form only when it is not already visible. TopMost and
    ''' WindowState are left untouched here as well.
    ''' </summary>
    Public Sub ShowMinimizedFrmConfiguration(ByVal TabIndex As Integer)

        Try

            If (FrmJogStatus.mFrmConfiguration Is Nothing) OrElse (FrmJogStatus.mFrmConfiguration.IsDisposed = True) Then
                FrmJogStatus.mFrmConfiguration = New FrmConfiguration(mFrmJogStatus)
            End If

            ' Returning early when the form is visible keeps an open form's current tab and
            ' entered values from being overwritten.
            If FrmJogStatus.mFrmConfiguration.Visible = True Then
                Exit Sub
            End If

            If mFrmJogStatus Is Nothing OrElse mFrmJogStatus.IsDisposed = True Then
                mFrmJogStatus = New FrmJogStatus(Me)
            End If

            If TabIndex = FrmConfigTab.UnitName Then
                FrmJogStatus.mFrmConfiguration.BtnApply.Enabled = False
                FrmJogStatus.mFrmConfiguration.BtnApply.Visible = False
            Else
                FrmJogStatus.mFrmConfiguration.BtnApply.Enabled = True
                FrmJogStatus.mFrmConfiguration.BtnApply.Visible = True
            End If

            FrmJogStatus.mFrmConfiguration.PositionUnit = mFrmJogStatus.LblAxisScaleDriveStatus.Text                  'radio button setting
            FrmJogStatus.mFrmConfiguration.PositionUnitY = mFrmJogStatus.LblAxisScaleDriveStatusY.Text
            FrmJogStatus.mFrmConfiguration.TabConfig.SelectedIndex = TabIndex
            FrmJogStatus.mFrmConfiguration.UnitId = gUnit(gUnitIndex).Id 'プロパティへのセット
            FrmJogStatus.mFrmConfiguration.UnitName = gUnit(gUnitIndex).Id & ": " & gUnit(gUnitIndex).UnitName 'プロパティへのセット
            FrmJogStatus.mFrmConfiguration.Show()

            If TabIndex = FrmConfigTab.UnitName Then
                FrmJogStatus.mFrmConfiguration.LabelUnitName.Focus()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message + " " + Me.GetType().Name + "::" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Resets both labels to the default text colour, empties them and stops the timer. Callers can
    ''' therefore clear a message and cancel its timer in a single call.
    ''' </summary>
    Public Shared Sub ClearDispMessage(ByVal Id As Label, ByVal Message As Label, ByVal Tmr As Timer)

        Id.ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
        Message.ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
        Id.Text = ""
        Message.Text = ""
        Tmr.Enabled = False

    End Sub

    ''' <summary>
    ''' When Language is Jpn_Language, the designer captions are replaced with Japanese text and
    ''' font after the form is shown. Otherwise the designer values stay.
    ''' </summary>
    Private Sub FrmMDIMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown


        If Language = Jpn_Language Then
            ' Each menu item gets its own new Font with the same settings. A menu item added in
            ' the designer needs a font line and a caption line here, or it keeps the designer
            ' values in Japanese mode.
            Me.MenuStrip.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)

            Me.mnuFile.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiOpen.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiSave.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiSaveAs.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiUpload.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiUploadProgram.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiUploadConfigurationX.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiUploadAllX.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiDowmload.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiDownloadProgramX.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiDownloadConfigurationX.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiDownloadAllX.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiExit.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)

            Me.mnuDisplay.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiProgram.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiInputOutput.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiEncoderScale.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiAxisScale.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiAxisScaleY.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.GraphicsPositionTracingToolStripMenuItem.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.GraphicsGridMenuItem.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)

            Me.mnuConfigure.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiMode.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiSpeed.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiParameter.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiHomeSearchMode.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiSplitPulse.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiUnitName.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiFactorySetting.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiProgramClear.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiConfigrationClear.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiShipmentState.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)

            Me.mnuHelp.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)
            Me.TsmiVersion.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular)

            ' The captions keep their &-marked access keys, so "ファイル(&F)" still opens the File
            ' menu with Alt+F.
            Me.mnuFile.Text = "ファイル(&F)"
            Me.TsmiOpen.Text = "オープン(&O)"
            Me.TsmiSave.Text = "上書き保存(&S)"
            Me.TsmiSaveAs.Text = "名前を付けて保存(&A)"
            Me.TsmiUpload.Text = "本体から読出し(&U)"
            Me.TsmiUploadProgram.Text = "プログラム"
            Me.TsmiUploadConfigurationX.Text = "コンフィグレーション"
            Me.TsmiUploadAllX.Text = "プログラムとコンフィグレーション"
            Me.TsmiDowmload.Text = "本体へ書込み(&D)"
            Me.TsmiDownloadProgramX.Text = "プログラム"
            Me.TsmiDownloadConfigurationX.Text = "コンフィグレーション"
            Me.TsmiDownloadAllX.Text = "プログラムとコンフィグレーション"
            Me.TsmiExit.Text = "終了(&E)"

            Me.mnuDisplay.Text = "表示(&V)"
            Me.TsmiProgram.Text = "ユーザプログラム画面(&P)"
            Me.TsmiInputOutput.Text = "入出力信号画面(&I)"
            Me.TsmiEncoderScale.Text = "実位置表示画面(&E)"
            Me.TsmiAxisScale.Text = "Ｘ軸 単位"
            Me.TsmiAxisScaleY.Text = "Ｙ軸 単位"
            Me.GraphicsPositionTracingToolStripMenuItem.Text = "軌跡表示"
            Me.GraphicsGridMenuItem.Text = "グラフィック・グリッド"


            Me.mnuConfigure.Text = "コンフィグレーション設定(&C)"
            ' The six items from Mode to UnitName follow the same order as the FrmConfigTab
            ' members.
            Me.TsmiMode.Text = "モード(&M)"
            Me.TsmiSpeed.Text = "速度(&V)"
            Me.TsmiParameter.Text = "パラメータ(&P)"
            Me.TsmiHomeSearchMode.Text = "自動原点出しモード(&H)"
            Me.TsmiSplitPulse.Text = "スプリットパルス(&S)"
            Me.TsmiUnitName.Text = "ユニット名(&U)"
            Me.TsmiFactorySetting.Text = "工場出荷時設定(&F)"
            Me.TsmiProgramClear.Text = "ユーザプログラムを全て消去(&P)"
            Me.TsmiConfigrationClear.Text = "コンフィグレーション設定を工場出荷時に戻す(&C)"
            Me.TsmiShipmentState.Text = "全てのデータを工場出荷時に戻す(&A)"

            ' Help is the last menu; its only item here is the version entry handled by
            ' TsmiVersion_Click.
            Me.mnuHelp.Text = "ヘルプ(&H)"
            Me.TsmiVersion.Text = "バージョン情報(&V)"
        End If

    End Sub
End Class
