<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmJogStatus
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GrpDestination = New System.Windows.Forms.GroupBox()
        Me.GrpStatus = New System.Windows.Forms.GroupBox()
        Me.GrpSpeedSelect = New System.Windows.Forms.GroupBox()
        Me.GrpJogMode = New System.Windows.Forms.GroupBox()
        Me.GrpPreset = New System.Windows.Forms.GroupBox()
        Me.GrpJog = New System.Windows.Forms.GroupBox()
        Me.GrpHomeSearch = New System.Windows.Forms.GroupBox()
        Me.GrpPositionSet = New System.Windows.Forms.GroupBox()
        Me.GrpSplitPulse = New System.Windows.Forms.GroupBox()
        Me.GrpJogPosition = New System.Windows.Forms.GroupBox()
        Me.GrpTrace = New System.Windows.Forms.GroupBox()
        Me.CmbDestination = New System.Windows.Forms.ComboBox()
        Me.LblConnect = New System.Windows.Forms.Label()
        Me.LblHeadPosition = New System.Windows.Forms.Label()
        Me.LblHeadSpeed = New System.Windows.Forms.Label()
        Me.LblHeadStatus = New System.Windows.Forms.Label()
        Me.LblTitleX = New System.Windows.Forms.Label()
        Me.LblPositionX = New System.Windows.Forms.Label()
        Me.LblAxisScaleDriveStatus = New System.Windows.Forms.Label()
        Me.LblSpeedDriveSpeedX = New System.Windows.Forms.Label()
        Me.LblDriveStatusX = New System.Windows.Forms.Label()
        Me.LblTitleY = New System.Windows.Forms.Label()
        Me.LblPositionY = New System.Windows.Forms.Label()
        Me.LblAxisScaleDriveStatusY = New System.Windows.Forms.Label()
        Me.LblSpeedDriveSpeedY = New System.Windows.Forms.Label()
        Me.LblDriveStatusY = New System.Windows.Forms.Label()
        Me.ChkSpeedSelect1 = New System.Windows.Forms.CheckBox()
        Me.ChkSpeedSelect2 = New System.Windows.Forms.CheckBox()
        Me.ChkSpeedSelect3 = New System.Windows.Forms.CheckBox()
        Me.ChkSpeedSelect4 = New System.Windows.Forms.CheckBox()
        Me.ChkSpeedSelect5 = New System.Windows.Forms.CheckBox()
        Me.BtnSpeedSelectEdit = New ButtonEx.ButtonEx()
        Me.ChkJogScan = New System.Windows.Forms.CheckBox()
        Me.ChkJogContinuous = New System.Windows.Forms.CheckBox()
        Me.ChkJogPreset = New System.Windows.Forms.CheckBox()
        Me.LblPresetX = New System.Windows.Forms.Label()
        Me.TxtJogPresetX = New System.Windows.Forms.TextBox()
        Me.LblAxisScaleJog = New System.Windows.Forms.Label()
        Me.LblPresetY = New System.Windows.Forms.Label()
        Me.TxtJogPresetY = New System.Windows.Forms.TextBox()
        Me.LblAxisScaleJogY = New System.Windows.Forms.Label()
        Me.BtnJogUpperLeft = New ButtonEx.ButtonEx()
        Me.BtnJogUpper = New ButtonEx.ButtonEx()
        Me.BtnJogUpperRight = New ButtonEx.ButtonEx()
        Me.BtnJogLeft = New ButtonEx.ButtonEx()
        Me.BtnJogStopXY = New ButtonEx.ButtonEx()
        Me.BtnJogRight = New ButtonEx.ButtonEx()
        Me.BtnJogLowerLeft = New ButtonEx.ButtonEx()
        Me.BtnJogLower = New ButtonEx.ButtonEx()
        Me.BtnJogLowerRight = New ButtonEx.ButtonEx()
        Me.BtnJogStopX = New ButtonEx.ButtonEx()
        Me.BtnJogStopY = New ButtonEx.ButtonEx()
        Me.ChkHomeSearchX = New System.Windows.Forms.CheckBox()
        Me.ChkHomeSearchY = New System.Windows.Forms.CheckBox()
        Me.BtnHomeSearchRun = New ButtonEx.ButtonEx()
        Me.BtnHomeSearchStop = New ButtonEx.ButtonEx()
        Me.BtnPositionClear = New ButtonEx.ButtonEx()
        Me.BtnJogAbsPositionSetX = New ButtonEx.ButtonEx()
        Me.BtnJogAbsPositionSetY = New ButtonEx.ButtonEx()
        Me.BtnJogAbsPositionSetXY = New ButtonEx.ButtonEx()
        Me.ChkJogSplutPulseX = New System.Windows.Forms.CheckBox()
        Me.CmbSplitPulse = New System.Windows.Forms.ComboBox()
        Me.ChkJogSplutPulseY = New System.Windows.Forms.CheckBox()
        Me.CmbSplitPulseY = New System.Windows.Forms.ComboBox()
        Me.ChkJogMotorFreeX = New System.Windows.Forms.CheckBox()
        Me.ChkJogMotorFreeY = New System.Windows.Forms.CheckBox()
        Me.BtnJogRevolutionLeft = New ButtonEx.ButtonEx()
        Me.BtnJogRevolutionRight = New ButtonEx.ButtonEx()
        Me.ChkJogPositionX = New System.Windows.Forms.CheckBox()
        Me.ChkJogPositionY = New System.Windows.Forms.CheckBox()
        Me.BtnJogPositionSetting = New ButtonEx.ButtonEx()
        Me.PicPositionTrace = New System.Windows.Forms.PictureBox()
        Me.LblGridX = New System.Windows.Forms.Label()
        Me.TextGridX = New System.Windows.Forms.TextBox()
        Me.LblGridY = New System.Windows.Forms.Label()
        Me.TextGridY = New System.Windows.Forms.TextBox()
        Me.LblErrorCode = New System.Windows.Forms.Label()
        Me.LblErrorMessage = New System.Windows.Forms.Label()
        Me.TmrMain = New System.Windows.Forms.Timer(Me.components)
        Me.TmrError = New System.Windows.Forms.Timer(Me.components)
        Me.GrpDestination.SuspendLayout()
        Me.GrpStatus.SuspendLayout()
        Me.GrpSpeedSelect.SuspendLayout()
        Me.GrpJogMode.SuspendLayout()
        Me.GrpPreset.SuspendLayout()
        Me.GrpJog.SuspendLayout()
        Me.GrpHomeSearch.SuspendLayout()
        Me.GrpPositionSet.SuspendLayout()
        Me.GrpSplitPulse.SuspendLayout()
        Me.GrpJogPosition.SuspendLayout()
        Me.GrpTrace.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrpDestination
        '
        Me.GrpDestination.Controls.Add(Me.CmbDestination)
        Me.GrpDestination.Controls.Add(Me.LblConnect)
        Me.GrpDestination.Location = New System.Drawing.Point(8, 4)
        Me.GrpDestination.Name = "GrpDestination"
        Me.GrpDestination.Size = New System.Drawing.Size(580, 48)
        Me.GrpDestination.TabIndex = 0
        Me.GrpDestination.TabStop = False
        Me.GrpDestination.Text = "Unit"
        '
        'CmbDestination
        '
        Me.CmbDestination.Location = New System.Drawing.Point(10, 18)
        Me.CmbDestination.Name = "CmbDestination"
        Me.CmbDestination.Size = New System.Drawing.Size(260, 22)
        Me.CmbDestination.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDestination.TabIndex = 1
        '
        'LblConnect
        '
        Me.LblConnect.Location = New System.Drawing.Point(280, 21)
        Me.LblConnect.Name = "LblConnect"
        Me.LblConnect.Size = New System.Drawing.Size(290, 18)
        Me.LblConnect.TabIndex = 2
        Me.LblConnect.Text = ""
        '
        'GrpStatus
        '
        Me.GrpStatus.Controls.Add(Me.LblHeadPosition)
        Me.GrpStatus.Controls.Add(Me.LblHeadSpeed)
        Me.GrpStatus.Controls.Add(Me.LblHeadStatus)
        Me.GrpStatus.Controls.Add(Me.LblTitleX)
        Me.GrpStatus.Controls.Add(Me.LblPositionX)
        Me.GrpStatus.Controls.Add(Me.LblAxisScaleDriveStatus)
        Me.GrpStatus.Controls.Add(Me.LblSpeedDriveSpeedX)
        Me.GrpStatus.Controls.Add(Me.LblDriveStatusX)
        Me.GrpStatus.Controls.Add(Me.LblTitleY)
        Me.GrpStatus.Controls.Add(Me.LblPositionY)
        Me.GrpStatus.Controls.Add(Me.LblAxisScaleDriveStatusY)
        Me.GrpStatus.Controls.Add(Me.LblSpeedDriveSpeedY)
        Me.GrpStatus.Controls.Add(Me.LblDriveStatusY)
        Me.GrpStatus.Location = New System.Drawing.Point(8, 54)
        Me.GrpStatus.Name = "GrpStatus"
        Me.GrpStatus.Size = New System.Drawing.Size(580, 92)
        Me.GrpStatus.TabIndex = 3
        Me.GrpStatus.TabStop = False
        Me.GrpStatus.Text = "Status"
        '
        'LblHeadPosition
        '
        Me.LblHeadPosition.Location = New System.Drawing.Point(40, 16)
        Me.LblHeadPosition.Name = "LblHeadPosition"
        Me.LblHeadPosition.Size = New System.Drawing.Size(120, 16)
        Me.LblHeadPosition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblHeadPosition.TabIndex = 4
        Me.LblHeadPosition.Text = "Position"
        '
        'LblHeadSpeed
        '
        Me.LblHeadSpeed.Location = New System.Drawing.Point(230, 16)
        Me.LblHeadSpeed.Name = "LblHeadSpeed"
        Me.LblHeadSpeed.Size = New System.Drawing.Size(90, 16)
        Me.LblHeadSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblHeadSpeed.TabIndex = 5
        Me.LblHeadSpeed.Text = "Speed [pps]"
        '
        'LblHeadStatus
        '
        Me.LblHeadStatus.Location = New System.Drawing.Point(330, 16)
        Me.LblHeadStatus.Name = "LblHeadStatus"
        Me.LblHeadStatus.Size = New System.Drawing.Size(240, 16)
        Me.LblHeadStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblHeadStatus.TabIndex = 6
        Me.LblHeadStatus.Text = "Drive status"
        '
        'LblTitleX
        '
        Me.LblTitleX.Location = New System.Drawing.Point(10, 39)
        Me.LblTitleX.Name = "LblTitleX"
        Me.LblTitleX.Size = New System.Drawing.Size(24, 16)
        Me.LblTitleX.TabIndex = 7
        Me.LblTitleX.Text = "X"
        '
        'LblPositionX
        '
        Me.LblPositionX.Location = New System.Drawing.Point(40, 36)
        Me.LblPositionX.Name = "LblPositionX"
        Me.LblPositionX.Size = New System.Drawing.Size(120, 22)
        Me.LblPositionX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPositionX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPositionX.TabIndex = 8
        Me.LblPositionX.Text = "0"
        '
        'LblAxisScaleDriveStatus
        '
        Me.LblAxisScaleDriveStatus.Location = New System.Drawing.Point(164, 39)
        Me.LblAxisScaleDriveStatus.Name = "LblAxisScaleDriveStatus"
        Me.LblAxisScaleDriveStatus.Size = New System.Drawing.Size(60, 16)
        Me.LblAxisScaleDriveStatus.TabIndex = 9
        Me.LblAxisScaleDriveStatus.Text = "[pulse]"
        '
        'LblSpeedDriveSpeedX
        '
        Me.LblSpeedDriveSpeedX.Location = New System.Drawing.Point(230, 36)
        Me.LblSpeedDriveSpeedX.Name = "LblSpeedDriveSpeedX"
        Me.LblSpeedDriveSpeedX.Size = New System.Drawing.Size(90, 22)
        Me.LblSpeedDriveSpeedX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSpeedDriveSpeedX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblSpeedDriveSpeedX.TabIndex = 10
        Me.LblSpeedDriveSpeedX.Text = "0"
        '
        'LblDriveStatusX
        '
        Me.LblDriveStatusX.Location = New System.Drawing.Point(330, 36)
        Me.LblDriveStatusX.Name = "LblDriveStatusX"
        Me.LblDriveStatusX.Size = New System.Drawing.Size(240, 22)
        Me.LblDriveStatusX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDriveStatusX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblDriveStatusX.TabIndex = 11
        Me.LblDriveStatusX.Text = ""
        '
        'LblTitleY
        '
        Me.LblTitleY.Location = New System.Drawing.Point(10, 65)
        Me.LblTitleY.Name = "LblTitleY"
        Me.LblTitleY.Size = New System.Drawing.Size(24, 16)
        Me.LblTitleY.TabIndex = 12
        Me.LblTitleY.Text = "Y"
        '
        'LblPositionY
        '
        Me.LblPositionY.Location = New System.Drawing.Point(40, 62)
        Me.LblPositionY.Name = "LblPositionY"
        Me.LblPositionY.Size = New System.Drawing.Size(120, 22)
        Me.LblPositionY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPositionY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPositionY.TabIndex = 13
        Me.LblPositionY.Text = "0"
        '
        'LblAxisScaleDriveStatusY
        '
        Me.LblAxisScaleDriveStatusY.Location = New System.Drawing.Point(164, 65)
        Me.LblAxisScaleDriveStatusY.Name = "LblAxisScaleDriveStatusY"
        Me.LblAxisScaleDriveStatusY.Size = New System.Drawing.Size(60, 16)
        Me.LblAxisScaleDriveStatusY.TabIndex = 14
        Me.LblAxisScaleDriveStatusY.Text = "[pulse]"
        '
        'LblSpeedDriveSpeedY
        '
        Me.LblSpeedDriveSpeedY.Location = New System.Drawing.Point(230, 62)
        Me.LblSpeedDriveSpeedY.Name = "LblSpeedDriveSpeedY"
        Me.LblSpeedDriveSpeedY.Size = New System.Drawing.Size(90, 22)
        Me.LblSpeedDriveSpeedY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSpeedDriveSpeedY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblSpeedDriveSpeedY.TabIndex = 15
        Me.LblSpeedDriveSpeedY.Text = "0"
        '
        'LblDriveStatusY
        '
        Me.LblDriveStatusY.Location = New System.Drawing.Point(330, 62)
        Me.LblDriveStatusY.Name = "LblDriveStatusY"
        Me.LblDriveStatusY.Size = New System.Drawing.Size(240, 22)
        Me.LblDriveStatusY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDriveStatusY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblDriveStatusY.TabIndex = 16
        Me.LblDriveStatusY.Text = ""
        '
        'GrpSpeedSelect
        '
        Me.GrpSpeedSelect.Controls.Add(Me.ChkSpeedSelect1)
        Me.GrpSpeedSelect.Controls.Add(Me.ChkSpeedSelect2)
        Me.GrpSpeedSelect.Controls.Add(Me.ChkSpeedSelect3)
        Me.GrpSpeedSelect.Controls.Add(Me.ChkSpeedSelect4)
        Me.GrpSpeedSelect.Controls.Add(Me.ChkSpeedSelect5)
        Me.GrpSpeedSelect.Controls.Add(Me.BtnSpeedSelectEdit)
        Me.GrpSpeedSelect.Location = New System.Drawing.Point(8, 148)
        Me.GrpSpeedSelect.Name = "GrpSpeedSelect"
        Me.GrpSpeedSelect.Size = New System.Drawing.Size(284, 54)
        Me.GrpSpeedSelect.TabIndex = 17
        Me.GrpSpeedSelect.TabStop = False
        Me.GrpSpeedSelect.Text = "Speed select"
        '
        'ChkSpeedSelect1
        '
        Me.ChkSpeedSelect1.Location = New System.Drawing.Point(10, 18)
        Me.ChkSpeedSelect1.Name = "ChkSpeedSelect1"
        Me.ChkSpeedSelect1.Size = New System.Drawing.Size(38, 28)
        Me.ChkSpeedSelect1.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkSpeedSelect1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkSpeedSelect1.TabIndex = 18
        Me.ChkSpeedSelect1.Text = "1"
        Me.ChkSpeedSelect1.UseVisualStyleBackColor = True
        '
        'ChkSpeedSelect2
        '
        Me.ChkSpeedSelect2.Location = New System.Drawing.Point(52, 18)
        Me.ChkSpeedSelect2.Name = "ChkSpeedSelect2"
        Me.ChkSpeedSelect2.Size = New System.Drawing.Size(38, 28)
        Me.ChkSpeedSelect2.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkSpeedSelect2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkSpeedSelect2.TabIndex = 19
        Me.ChkSpeedSelect2.Text = "2"
        Me.ChkSpeedSelect2.UseVisualStyleBackColor = True
        '
        'ChkSpeedSelect3
        '
        Me.ChkSpeedSelect3.Location = New System.Drawing.Point(94, 18)
        Me.ChkSpeedSelect3.Name = "ChkSpeedSelect3"
        Me.ChkSpeedSelect3.Size = New System.Drawing.Size(38, 28)
        Me.ChkSpeedSelect3.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkSpeedSelect3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkSpeedSelect3.TabIndex = 20
        Me.ChkSpeedSelect3.Text = "3"
        Me.ChkSpeedSelect3.UseVisualStyleBackColor = True
        '
        'ChkSpeedSelect4
        '
        Me.ChkSpeedSelect4.Location = New System.Drawing.Point(136, 18)
        Me.ChkSpeedSelect4.Name = "ChkSpeedSelect4"
        Me.ChkSpeedSelect4.Size = New System.Drawing.Size(38, 28)
        Me.ChkSpeedSelect4.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkSpeedSelect4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkSpeedSelect4.TabIndex = 21
        Me.ChkSpeedSelect4.Text = "4"
        Me.ChkSpeedSelect4.UseVisualStyleBackColor = True
        '
        'ChkSpeedSelect5
        '
        Me.ChkSpeedSelect5.Location = New System.Drawing.Point(178, 18)
        Me.ChkSpeedSelect5.Name = "ChkSpeedSelect5"
        Me.ChkSpeedSelect5.Size = New System.Drawing.Size(38, 28)
        Me.ChkSpeedSelect5.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkSpeedSelect5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkSpeedSelect5.TabIndex = 22
        Me.ChkSpeedSelect5.Text = "5"
        Me.ChkSpeedSelect5.UseVisualStyleBackColor = True
        '
        'BtnSpeedSelectEdit
        '
        Me.BtnSpeedSelectEdit.ColorMode = CType(0, Short)
        Me.BtnSpeedSelectEdit.Location = New System.Drawing.Point(222, 18)
        Me.BtnSpeedSelectEdit.Name = "BtnSpeedSelectEdit"
        Me.BtnSpeedSelectEdit.SelectColor = System.Drawing.Color.Empty
        Me.BtnSpeedSelectEdit.Size = New System.Drawing.Size(50, 28)
        Me.BtnSpeedSelectEdit.TabIndex = 23
        Me.BtnSpeedSelectEdit.Text = "Edit"
        Me.BtnSpeedSelectEdit.UseVisualStyleBackColor = True
        '
        'GrpJogMode
        '
        Me.GrpJogMode.Controls.Add(Me.ChkJogScan)
        Me.GrpJogMode.Controls.Add(Me.ChkJogContinuous)
        Me.GrpJogMode.Controls.Add(Me.ChkJogPreset)
        Me.GrpJogMode.Location = New System.Drawing.Point(298, 148)
        Me.GrpJogMode.Name = "GrpJogMode"
        Me.GrpJogMode.Size = New System.Drawing.Size(290, 54)
        Me.GrpJogMode.TabIndex = 24
        Me.GrpJogMode.TabStop = False
        Me.GrpJogMode.Text = "Jog mode"
        '
        'ChkJogScan
        '
        Me.ChkJogScan.Location = New System.Drawing.Point(10, 18)
        Me.ChkJogScan.Name = "ChkJogScan"
        Me.ChkJogScan.Size = New System.Drawing.Size(86, 28)
        Me.ChkJogScan.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkJogScan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkJogScan.TabIndex = 25
        Me.ChkJogScan.Text = "Scan"
        Me.ChkJogScan.UseVisualStyleBackColor = True
        '
        'ChkJogContinuous
        '
        Me.ChkJogContinuous.Location = New System.Drawing.Point(100, 18)
        Me.ChkJogContinuous.Name = "ChkJogContinuous"
        Me.ChkJogContinuous.Size = New System.Drawing.Size(86, 28)
        Me.ChkJogContinuous.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkJogContinuous.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkJogContinuous.TabIndex = 26
        Me.ChkJogContinuous.Text = "Continuous"
        Me.ChkJogContinuous.UseVisualStyleBackColor = True
        '
        'ChkJogPreset
        '
        Me.ChkJogPreset.Location = New System.Drawing.Point(190, 18)
        Me.ChkJogPreset.Name = "ChkJogPreset"
        Me.ChkJogPreset.Size = New System.Drawing.Size(86, 28)
        Me.ChkJogPreset.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkJogPreset.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkJogPreset.TabIndex = 27
        Me.ChkJogPreset.Text = "Preset"
        Me.ChkJogPreset.UseVisualStyleBackColor = True
        '
        'GrpPreset
        '
        Me.GrpPreset.Controls.Add(Me.LblPresetX)
        Me.GrpPreset.Controls.Add(Me.TxtJogPresetX)
        Me.GrpPreset.Controls.Add(Me.LblAxisScaleJog)
        Me.GrpPreset.Controls.Add(Me.LblPresetY)
        Me.GrpPreset.Controls.Add(Me.TxtJogPresetY)
        Me.GrpPreset.Controls.Add(Me.LblAxisScaleJogY)
        Me.GrpPreset.Location = New System.Drawing.Point(298, 204)
        Me.GrpPreset.Name = "GrpPreset"
        Me.GrpPreset.Size = New System.Drawing.Size(290, 76)
        Me.GrpPreset.TabIndex = 28
        Me.GrpPreset.TabStop = False
        Me.GrpPreset.Text = "Preset"
        '
        'LblPresetX
        '
        Me.LblPresetX.Location = New System.Drawing.Point(10, 22)
        Me.LblPresetX.Name = "LblPresetX"
        Me.LblPresetX.Size = New System.Drawing.Size(20, 16)
        Me.LblPresetX.TabIndex = 29
        Me.LblPresetX.Text = "X"
        '
        'TxtJogPresetX
        '
        Me.TxtJogPresetX.Location = New System.Drawing.Point(34, 19)
        Me.TxtJogPresetX.Name = "TxtJogPresetX"
        Me.TxtJogPresetX.Size = New System.Drawing.Size(150, 22)
        Me.TxtJogPresetX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtJogPresetX.TabIndex = 30
        Me.TxtJogPresetX.Text = "10000"
        '
        'LblAxisScaleJog
        '
        Me.LblAxisScaleJog.Location = New System.Drawing.Point(190, 22)
        Me.LblAxisScaleJog.Name = "LblAxisScaleJog"
        Me.LblAxisScaleJog.Size = New System.Drawing.Size(60, 16)
        Me.LblAxisScaleJog.TabIndex = 31
        Me.LblAxisScaleJog.Text = "[pulse]"
        '
        'LblPresetY
        '
        Me.LblPresetY.Location = New System.Drawing.Point(10, 48)
        Me.LblPresetY.Name = "LblPresetY"
        Me.LblPresetY.Size = New System.Drawing.Size(20, 16)
        Me.LblPresetY.TabIndex = 32
        Me.LblPresetY.Text = "Y"
        '
        'TxtJogPresetY
        '
        Me.TxtJogPresetY.Location = New System.Drawing.Point(34, 45)
        Me.TxtJogPresetY.Name = "TxtJogPresetY"
        Me.TxtJogPresetY.Size = New System.Drawing.Size(150, 22)
        Me.TxtJogPresetY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtJogPresetY.TabIndex = 33
        Me.TxtJogPresetY.Text = "10000"
        '
        'LblAxisScaleJogY
        '
        Me.LblAxisScaleJogY.Location = New System.Drawing.Point(190, 48)
        Me.LblAxisScaleJogY.Name = "LblAxisScaleJogY"
        Me.LblAxisScaleJogY.Size = New System.Drawing.Size(60, 16)
        Me.LblAxisScaleJogY.TabIndex = 34
        Me.LblAxisScaleJogY.Text = "[pulse]"
        '
        'GrpJog
        '
        Me.GrpJog.Controls.Add(Me.BtnJogUpperLeft)
        Me.GrpJog.Controls.Add(Me.BtnJogUpper)
        Me.GrpJog.Controls.Add(Me.BtnJogUpperRight)
        Me.GrpJog.Controls.Add(Me.BtnJogLeft)
        Me.GrpJog.Controls.Add(Me.BtnJogStopXY)
        Me.GrpJog.Controls.Add(Me.BtnJogRight)
        Me.GrpJog.Controls.Add(Me.BtnJogLowerLeft)
        Me.GrpJog.Controls.Add(Me.BtnJogLower)
        Me.GrpJog.Controls.Add(Me.BtnJogLowerRight)
        Me.GrpJog.Controls.Add(Me.BtnJogStopX)
        Me.GrpJog.Controls.Add(Me.BtnJogStopY)
        Me.GrpJog.Location = New System.Drawing.Point(8, 204)
        Me.GrpJog.Name = "GrpJog"
        Me.GrpJog.Size = New System.Drawing.Size(284, 154)
        Me.GrpJog.TabIndex = 35
        Me.GrpJog.TabStop = False
        Me.GrpJog.Text = "Jog"
        '
        'BtnJogUpperLeft
        '
        Me.BtnJogUpperLeft.ColorMode = CType(0, Short)
        Me.BtnJogUpperLeft.Location = New System.Drawing.Point(10, 18)
        Me.BtnJogUpperLeft.Name = "BtnJogUpperLeft"
        Me.BtnJogUpperLeft.SelectColor = System.Drawing.Color.Empty
        Me.BtnJogUpperLeft.Size = New System.Drawing.Size(54, 40)
        Me.BtnJogUpperLeft.TabIndex = 36
        Me.BtnJogUpperLeft.Text = "X- Y+"
        Me.BtnJogUpperLeft.UseVisualStyleBackColor = True
        '
        'BtnJogUpper
        '
        Me.BtnJogUpper.ColorMode = CType(0, Short)
        Me.BtnJogUpper.Location = New System.Drawing.Point(68, 18)
        Me.BtnJogUpper.Name = "BtnJogUpper"
        Me.BtnJogUpper.SelectColor = System.Drawing.Color.Empty
        Me.BtnJogUpper.Size = New System.Drawing.Size(54, 40)
        Me.BtnJogUpper.TabIndex = 37
        Me.BtnJogUpper.Text = "Y+"
        Me.BtnJogUpper.UseVisualStyleBackColor = True
        '
        'BtnJogUpperRight
        '
        Me.BtnJogUpperRight.ColorMode = CType(0, Short)
        Me.BtnJogUpperRight.Location = New System.Drawing.Point(126, 18)
        Me.BtnJogUpperRight.Name = "BtnJogUpperRight"
        Me.BtnJogUpperRight.SelectColor = System.Drawing.Color.Empty
        Me.BtnJogUpperRight.Size = New System.Drawing.Size(54, 40)
        Me.BtnJogUpperRight.TabIndex = 38
        Me.BtnJogUpperRight.Text = "X+ Y+"
        Me.BtnJogUpperRight.UseVisualStyleBackColor = True
        '
        'BtnJogLeft
        '
        Me.BtnJogLeft.ColorMode = CType(0, Short)
        Me.BtnJogLeft.Location = New System.Drawing.Point(10, 62)
        Me.BtnJogLeft.Name = "BtnJogLeft"
        Me.BtnJogLeft.SelectColor = System.Drawing.Color.Empty
        Me.BtnJogLeft.Size = New System.Drawing.Size(54, 40)
        Me.BtnJogLeft.TabIndex = 39
        Me.BtnJogLeft.Text = "X-"
        Me.BtnJogLeft.UseVisualStyleBackColor = True
        '
        'BtnJogStopXY
        '
        Me.BtnJogStopXY.ColorMode = CType(0, Short)
        Me.BtnJogStopXY.Location = New System.Drawing.Point(68, 62)
        Me.BtnJogStopXY.Name = "BtnJogStopXY"
        Me.BtnJogStopXY.SelectColor = System.Drawing.Color.Empty
        Me.BtnJogStopXY.Size = New System.Drawing.Size(54, 40)
        Me.BtnJogStopXY.TabIndex = 40
        Me.BtnJogStopXY.Text = "STOP"
        Me.BtnJogStopXY.UseVisualStyleBackColor = True
        '
        'BtnJogRight
        '
        Me.BtnJogRight.ColorMode = CType(0, Short)
        Me.BtnJogRight.Location = New System.Drawing.Point(126, 62)
        Me.BtnJogRight.Name = "BtnJogRight"
        Me.BtnJogRight.SelectColor = System.Drawing.Color.Empty
        Me.BtnJogRight.Size = New System.Drawing.Size(54, 40)
        Me.BtnJogRight.TabIndex = 41
        Me.BtnJogRight.Text = "X+"
        Me.BtnJogRight.UseVisualStyleBackColor = True
        '
        'BtnJogLowerLeft
        '
        Me.BtnJogLowerLeft.ColorMode = CType(0, Short)
        Me.BtnJogLowerLeft.Location = New System.Drawing.Point(10, 106)
        Me.BtnJogLowerLeft.Name = "BtnJogLowerLeft"
        Me.BtnJogLowerLeft.SelectColor = System.Drawing.Color.Empty
        Me.BtnJogLowerLeft.Size = New System.Drawing.Size(54, 40)
        Me.BtnJogLowerLeft.TabIndex = 42
        Me.BtnJogLowerLeft.Text = "X- Y-"
        Me.BtnJogLowerLeft.UseVisualStyleBackColor = True
        '
        'BtnJogLower
        '
        Me.BtnJogLower.ColorMode = CType(0, Short)
        Me.BtnJogLower.Location = New System.Drawing.Point(68, 106)
        Me.BtnJogLower.Name = "BtnJogLower"
        Me.BtnJogLower.SelectColor = System.Drawing.Color.Empty
        Me.BtnJogLower.Size = New System.Drawing.Size(54, 40)
        Me.BtnJogLower.TabIndex = 43
        Me.BtnJogLower.Text = "Y-"
        Me.BtnJogLower.UseVisualStyleBackColor = True
        '
        'BtnJogLowerRight
        '
        Me.BtnJogLowerRight.ColorMode = CType(0, Short)
        Me.BtnJogLowerRight.Location = New System.Drawing.Point(126, 106)
        Me.BtnJogLowerRight.Name = "BtnJogLowerRight"
        Me.BtnJogLowerRight.SelectColor = System.Drawing.Color.Empty
        Me.BtnJogLowerRight.Size = New System.Drawing.Size(54, 40)
        Me.BtnJogLowerRight.TabIndex = 44
        Me.BtnJogLowerRight.Text = "X+ Y-"
        Me.BtnJogLowerRight.UseVisualStyleBackColor = True
        '
        'BtnJogStopX
        '
        Me.BtnJogStopX.ColorMode = CType(0, Short)
        Me.BtnJogStopX.Location = New System.Drawing.Point(188, 18)
        Me.BtnJogStopX.Name = "BtnJogStopX"
        Me.BtnJogStopX.SelectColor = System.Drawing.Color.Empty
        Me.BtnJogStopX.Size = New System.Drawing.Size(84, 40)
        Me.BtnJogStopX.TabIndex = 45
        Me.BtnJogStopX.Text = "STOP X"
        Me.BtnJogStopX.UseVisualStyleBackColor = True
        '
        'BtnJogStopY
        '
        Me.BtnJogStopY.ColorMode = CType(0, Short)
        Me.BtnJogStopY.Location = New System.Drawing.Point(188, 62)
        Me.BtnJogStopY.Name = "BtnJogStopY"
        Me.BtnJogStopY.SelectColor = System.Drawing.Color.Empty
        Me.BtnJogStopY.Size = New System.Drawing.Size(84, 40)
        Me.BtnJogStopY.TabIndex = 46
        Me.BtnJogStopY.Text = "STOP Y"
        Me.BtnJogStopY.UseVisualStyleBackColor = True
        '
        'GrpHomeSearch
        '
        Me.GrpHomeSearch.Controls.Add(Me.ChkHomeSearchX)
        Me.GrpHomeSearch.Controls.Add(Me.ChkHomeSearchY)
        Me.GrpHomeSearch.Controls.Add(Me.BtnHomeSearchRun)
        Me.GrpHomeSearch.Controls.Add(Me.BtnHomeSearchStop)
        Me.GrpHomeSearch.Location = New System.Drawing.Point(298, 282)
        Me.GrpHomeSearch.Name = "GrpHomeSearch"
        Me.GrpHomeSearch.Size = New System.Drawing.Size(290, 76)
        Me.GrpHomeSearch.TabIndex = 47
        Me.GrpHomeSearch.TabStop = False
        Me.GrpHomeSearch.Text = "Home search"
        '
        'ChkHomeSearchX
        '
        Me.ChkHomeSearchX.Location = New System.Drawing.Point(10, 20)
        Me.ChkHomeSearchX.Name = "ChkHomeSearchX"
        Me.ChkHomeSearchX.Size = New System.Drawing.Size(60, 22)
        Me.ChkHomeSearchX.TabIndex = 48
        Me.ChkHomeSearchX.Text = "X"
        Me.ChkHomeSearchX.UseVisualStyleBackColor = True
        '
        'ChkHomeSearchY
        '
        Me.ChkHomeSearchY.Location = New System.Drawing.Point(10, 46)
        Me.ChkHomeSearchY.Name = "ChkHomeSearchY"
        Me.ChkHomeSearchY.Size = New System.Drawing.Size(60, 22)
        Me.ChkHomeSearchY.TabIndex = 49
        Me.ChkHomeSearchY.Text = "Y"
        Me.ChkHomeSearchY.UseVisualStyleBackColor = True
        '
        'BtnHomeSearchRun
        '
        Me.BtnHomeSearchRun.ColorMode = CType(0, Short)
        Me.BtnHomeSearchRun.Location = New System.Drawing.Point(80, 22)
        Me.BtnHomeSearchRun.Name = "BtnHomeSearchRun"
        Me.BtnHomeSearchRun.SelectColor = System.Drawing.Color.Empty
        Me.BtnHomeSearchRun.Size = New System.Drawing.Size(96, 40)
        Me.BtnHomeSearchRun.TabIndex = 50
        Me.BtnHomeSearchRun.Text = "Run"
        Me.BtnHomeSearchRun.UseVisualStyleBackColor = True
        '
        'BtnHomeSearchStop
        '
        Me.BtnHomeSearchStop.ColorMode = CType(0, Short)
        Me.BtnHomeSearchStop.Location = New System.Drawing.Point(182, 22)
        Me.BtnHomeSearchStop.Name = "BtnHomeSearchStop"
        Me.BtnHomeSearchStop.SelectColor = System.Drawing.Color.Empty
        Me.BtnHomeSearchStop.Size = New System.Drawing.Size(96, 40)
        Me.BtnHomeSearchStop.TabIndex = 51
        Me.BtnHomeSearchStop.Text = "Stop"
        Me.BtnHomeSearchStop.UseVisualStyleBackColor = True
        '
        'GrpPositionSet
        '
        Me.GrpPositionSet.Controls.Add(Me.BtnPositionClear)
        Me.GrpPositionSet.Controls.Add(Me.BtnJogAbsPositionSetX)
        Me.GrpPositionSet.Controls.Add(Me.BtnJogAbsPositionSetY)
        Me.GrpPositionSet.Controls.Add(Me.BtnJogAbsPositionSetXY)
        Me.GrpPositionSet.Location = New System.Drawing.Point(8, 360)
        Me.GrpPositionSet.Name = "GrpPositionSet"
        Me.GrpPositionSet.Size = New System.Drawing.Size(284, 76)
        Me.GrpPositionSet.TabIndex = 52
        Me.GrpPositionSet.TabStop = False
        Me.GrpPositionSet.Text = "Position"
        '
        'BtnPositionClear
        '
        Me.BtnPositionClear.ColorMode = CType(0, Short)
        Me.BtnPositionClear.Location = New System.Drawing.Point(10, 20)
        Me.BtnPositionClear.Name = "BtnPositionClear"
        Me.BtnPositionClear.SelectColor = System.Drawing.Color.Empty
        Me.BtnPositionClear.Size = New System.Drawing.Size(80, 46)
        Me.BtnPositionClear.TabIndex = 53
        Me.BtnPositionClear.Text = "Clear"
        Me.BtnPositionClear.UseVisualStyleBackColor = True
        '
        'BtnJogAbsPositionSetX
        '
        Me.BtnJogAbsPositionSetX.ColorMode = CType(0, Short)
        Me.BtnJogAbsPositionSetX.Location = New System.Drawing.Point(96, 20)
        Me.BtnJogAbsPositionSetX.Name = "BtnJogAbsPositionSetX"
        Me.BtnJogAbsPositionSetX.SelectColor = System.Drawing.Color.Empty
        Me.BtnJogAbsPositionSetX.Size = New System.Drawing.Size(56, 46)
        Me.BtnJogAbsPositionSetX.TabIndex = 54
        Me.BtnJogAbsPositionSetX.Text = "ABS X"
        Me.BtnJogAbsPositionSetX.UseVisualStyleBackColor = True
        '
        'BtnJogAbsPositionSetY
        '
        Me.BtnJogAbsPositionSetY.ColorMode = CType(0, Short)
        Me.BtnJogAbsPositionSetY.Location = New System.Drawing.Point(156, 20)
        Me.BtnJogAbsPositionSetY.Name = "BtnJogAbsPositionSetY"
        Me.BtnJogAbsPositionSetY.SelectColor = System.Drawing.Color.Empty
        Me.BtnJogAbsPositionSetY.Size = New System.Drawing.Size(56, 46)
        Me.BtnJogAbsPositionSetY.TabIndex = 55
        Me.BtnJogAbsPositionSetY.Text = "ABS Y"
        Me.BtnJogAbsPositionSetY.UseVisualStyleBackColor = True
        '
        'BtnJogAbsPositionSetXY
        '
        Me.BtnJogAbsPositionSetXY.ColorMode = CType(0, Short)
        Me.BtnJogAbsPositionSetXY.Location = New System.Drawing.Point(216, 20)
        Me.BtnJogAbsPositionSetXY.Name = "BtnJogAbsPositionSetXY"
        Me.BtnJogAbsPositionSetXY.SelectColor = System.Drawing.Color.Empty
        Me.BtnJogAbsPositionSetXY.Size = New System.Drawing.Size(56, 46)
        Me.BtnJogAbsPositionSetXY.TabIndex = 56
        Me.BtnJogAbsPositionSetXY.Text = "ABS XY"
        Me.BtnJogAbsPositionSetXY.UseVisualStyleBackColor = True
        '
        'GrpSplitPulse
        '
        Me.GrpSplitPulse.Controls.Add(Me.ChkJogSplutPulseX)
        Me.GrpSplitPulse.Controls.Add(Me.CmbSplitPulse)
        Me.GrpSplitPulse.Controls.Add(Me.ChkJogSplutPulseY)
        Me.GrpSplitPulse.Controls.Add(Me.CmbSplitPulseY)
        Me.GrpSplitPulse.Controls.Add(Me.ChkJogMotorFreeX)
        Me.GrpSplitPulse.Controls.Add(Me.ChkJogMotorFreeY)
        Me.GrpSplitPulse.Location = New System.Drawing.Point(298, 360)
        Me.GrpSplitPulse.Name = "GrpSplitPulse"
        Me.GrpSplitPulse.Size = New System.Drawing.Size(290, 76)
        Me.GrpSplitPulse.TabIndex = 57
        Me.GrpSplitPulse.TabStop = False
        Me.GrpSplitPulse.Text = "Split pulse"
        '
        'ChkJogSplutPulseX
        '
        Me.ChkJogSplutPulseX.Location = New System.Drawing.Point(10, 20)
        Me.ChkJogSplutPulseX.Name = "ChkJogSplutPulseX"
        Me.ChkJogSplutPulseX.Size = New System.Drawing.Size(60, 22)
        Me.ChkJogSplutPulseX.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkJogSplutPulseX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkJogSplutPulseX.TabIndex = 58
        Me.ChkJogSplutPulseX.Text = "X"
        Me.ChkJogSplutPulseX.UseVisualStyleBackColor = True
        '
        'CmbSplitPulse
        '
        Me.CmbSplitPulse.Location = New System.Drawing.Point(76, 20)
        Me.CmbSplitPulse.Name = "CmbSplitPulse"
        Me.CmbSplitPulse.Size = New System.Drawing.Size(80, 22)
        Me.CmbSplitPulse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSplitPulse.TabIndex = 59
        '
        'ChkJogSplutPulseY
        '
        Me.ChkJogSplutPulseY.Location = New System.Drawing.Point(10, 46)
        Me.ChkJogSplutPulseY.Name = "ChkJogSplutPulseY"
        Me.ChkJogSplutPulseY.Size = New System.Drawing.Size(60, 22)
        Me.ChkJogSplutPulseY.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkJogSplutPulseY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkJogSplutPulseY.TabIndex = 60
        Me.ChkJogSplutPulseY.Text = "Y"
        Me.ChkJogSplutPulseY.UseVisualStyleBackColor = True
        '
        'CmbSplitPulseY
        '
        Me.CmbSplitPulseY.Location = New System.Drawing.Point(76, 46)
        Me.CmbSplitPulseY.Name = "CmbSplitPulseY"
        Me.CmbSplitPulseY.Size = New System.Drawing.Size(80, 22)
        Me.CmbSplitPulseY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSplitPulseY.TabIndex = 61
        '
        'ChkJogMotorFreeX
        '
        Me.ChkJogMotorFreeX.Location = New System.Drawing.Point(170, 20)
        Me.ChkJogMotorFreeX.Name = "ChkJogMotorFreeX"
        Me.ChkJogMotorFreeX.Size = New System.Drawing.Size(110, 22)
        Me.ChkJogMotorFreeX.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkJogMotorFreeX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkJogMotorFreeX.TabIndex = 62
        Me.ChkJogMotorFreeX.Text = "Motor free X"
        Me.ChkJogMotorFreeX.UseVisualStyleBackColor = True
        '
        'ChkJogMotorFreeY
        '
        Me.ChkJogMotorFreeY.Location = New System.Drawing.Point(170, 46)
        Me.ChkJogMotorFreeY.Name = "ChkJogMotorFreeY"
        Me.ChkJogMotorFreeY.Size = New System.Drawing.Size(110, 22)
        Me.ChkJogMotorFreeY.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkJogMotorFreeY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkJogMotorFreeY.TabIndex = 63
        Me.ChkJogMotorFreeY.Text = "Motor free Y"
        Me.ChkJogMotorFreeY.UseVisualStyleBackColor = True
        '
        'GrpJogPosition
        '
        Me.GrpJogPosition.Controls.Add(Me.BtnJogRevolutionLeft)
        Me.GrpJogPosition.Controls.Add(Me.BtnJogRevolutionRight)
        Me.GrpJogPosition.Controls.Add(Me.ChkJogPositionX)
        Me.GrpJogPosition.Controls.Add(Me.ChkJogPositionY)
        Me.GrpJogPosition.Controls.Add(Me.BtnJogPositionSetting)
        Me.GrpJogPosition.Location = New System.Drawing.Point(594, 4)
        Me.GrpJogPosition.Name = "GrpJogPosition"
        Me.GrpJogPosition.Size = New System.Drawing.Size(170, 142)
        Me.GrpJogPosition.TabIndex = 64
        Me.GrpJogPosition.TabStop = False
        Me.GrpJogPosition.Text = "Rotation / position"
        '
        'BtnJogRevolutionLeft
        '
        Me.BtnJogRevolutionLeft.ColorMode = CType(0, Short)
        Me.BtnJogRevolutionLeft.Location = New System.Drawing.Point(10, 20)
        Me.BtnJogRevolutionLeft.Name = "BtnJogRevolutionLeft"
        Me.BtnJogRevolutionLeft.SelectColor = System.Drawing.Color.Empty
        Me.BtnJogRevolutionLeft.Size = New System.Drawing.Size(72, 36)
        Me.BtnJogRevolutionLeft.TabIndex = 65
        Me.BtnJogRevolutionLeft.Text = "CCW"
        Me.BtnJogRevolutionLeft.UseVisualStyleBackColor = True
        '
        'BtnJogRevolutionRight
        '
        Me.BtnJogRevolutionRight.ColorMode = CType(0, Short)
        Me.BtnJogRevolutionRight.Location = New System.Drawing.Point(88, 20)
        Me.BtnJogRevolutionRight.Name = "BtnJogRevolutionRight"
        Me.BtnJogRevolutionRight.SelectColor = System.Drawing.Color.Empty
        Me.BtnJogRevolutionRight.Size = New System.Drawing.Size(72, 36)
        Me.BtnJogRevolutionRight.TabIndex = 66
        Me.BtnJogRevolutionRight.Text = "CW"
        Me.BtnJogRevolutionRight.UseVisualStyleBackColor = True
        '
        'ChkJogPositionX
        '
        Me.ChkJogPositionX.Location = New System.Drawing.Point(10, 64)
        Me.ChkJogPositionX.Name = "ChkJogPositionX"
        Me.ChkJogPositionX.Size = New System.Drawing.Size(60, 22)
        Me.ChkJogPositionX.TabIndex = 67
        Me.ChkJogPositionX.Text = "X"
        Me.ChkJogPositionX.UseVisualStyleBackColor = True
        '
        'ChkJogPositionY
        '
        Me.ChkJogPositionY.Location = New System.Drawing.Point(88, 64)
        Me.ChkJogPositionY.Name = "ChkJogPositionY"
        Me.ChkJogPositionY.Size = New System.Drawing.Size(60, 22)
        Me.ChkJogPositionY.TabIndex = 68
        Me.ChkJogPositionY.Text = "Y"
        Me.ChkJogPositionY.UseVisualStyleBackColor = True
        '
        'BtnJogPositionSetting
        '
        Me.BtnJogPositionSetting.ColorMode = CType(0, Short)
        Me.BtnJogPositionSetting.Location = New System.Drawing.Point(10, 94)
        Me.BtnJogPositionSetting.Name = "BtnJogPositionSetting"
        Me.BtnJogPositionSetting.SelectColor = System.Drawing.Color.Empty
        Me.BtnJogPositionSetting.Size = New System.Drawing.Size(150, 36)
        Me.BtnJogPositionSetting.TabIndex = 69
        Me.BtnJogPositionSetting.Text = "Position setting"
        Me.BtnJogPositionSetting.UseVisualStyleBackColor = True
        '
        'GrpTrace
        '
        Me.GrpTrace.Controls.Add(Me.PicPositionTrace)
        Me.GrpTrace.Controls.Add(Me.LblGridX)
        Me.GrpTrace.Controls.Add(Me.TextGridX)
        Me.GrpTrace.Controls.Add(Me.LblGridY)
        Me.GrpTrace.Controls.Add(Me.TextGridY)
        Me.GrpTrace.Location = New System.Drawing.Point(594, 148)
        Me.GrpTrace.Name = "GrpTrace"
        Me.GrpTrace.Size = New System.Drawing.Size(170, 288)
        Me.GrpTrace.TabIndex = 70
        Me.GrpTrace.TabStop = False
        Me.GrpTrace.Text = "Trace"
        '
        'PicPositionTrace
        '
        Me.PicPositionTrace.Location = New System.Drawing.Point(10, 20)
        Me.PicPositionTrace.Name = "PicPositionTrace"
        Me.PicPositionTrace.Size = New System.Drawing.Size(150, 200)
        Me.PicPositionTrace.BackColor = System.Drawing.Color.White
        Me.PicPositionTrace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'LblGridX
        '
        Me.LblGridX.Location = New System.Drawing.Point(10, 230)
        Me.LblGridX.Name = "LblGridX"
        Me.LblGridX.Size = New System.Drawing.Size(60, 16)
        Me.LblGridX.TabIndex = 71
        Me.LblGridX.Text = "Grid X"
        '
        'TextGridX
        '
        Me.TextGridX.Location = New System.Drawing.Point(76, 227)
        Me.TextGridX.Name = "TextGridX"
        Me.TextGridX.Size = New System.Drawing.Size(84, 22)
        Me.TextGridX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextGridX.TabIndex = 72
        Me.TextGridX.Text = "1000"
        '
        'LblGridY
        '
        Me.LblGridY.Location = New System.Drawing.Point(10, 258)
        Me.LblGridY.Name = "LblGridY"
        Me.LblGridY.Size = New System.Drawing.Size(60, 16)
        Me.LblGridY.TabIndex = 73
        Me.LblGridY.Text = "Grid Y"
        '
        'TextGridY
        '
        Me.TextGridY.Location = New System.Drawing.Point(76, 255)
        Me.TextGridY.Name = "TextGridY"
        Me.TextGridY.Size = New System.Drawing.Size(84, 22)
        Me.TextGridY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextGridY.TabIndex = 74
        Me.TextGridY.Text = "1000"
        '
        'LblErrorCode
        '
        Me.LblErrorCode.Location = New System.Drawing.Point(8, 444)
        Me.LblErrorCode.Name = "LblErrorCode"
        Me.LblErrorCode.Size = New System.Drawing.Size(60, 22)
        Me.LblErrorCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblErrorCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblErrorCode.TabIndex = 75
        Me.LblErrorCode.Text = ""
        '
        'LblErrorMessage
        '
        Me.LblErrorMessage.Location = New System.Drawing.Point(74, 444)
        Me.LblErrorMessage.Name = "LblErrorMessage"
        Me.LblErrorMessage.Size = New System.Drawing.Size(690, 22)
        Me.LblErrorMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblErrorMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblErrorMessage.TabIndex = 76
        Me.LblErrorMessage.Text = ""
        '
        'TmrMain
        '
        Me.TmrMain.Interval = 100
        '
        'TmrError
        '
        Me.TmrError.Interval = 5000
        '
        'FrmJogStatus
        '
        Me.ClientSize = New System.Drawing.Size(772, 474)
        Me.Controls.Add(Me.LblErrorCode)
        Me.Controls.Add(Me.LblErrorMessage)
        Me.Controls.Add(Me.GrpDestination)
        Me.Controls.Add(Me.GrpStatus)
        Me.Controls.Add(Me.GrpSpeedSelect)
        Me.Controls.Add(Me.GrpJogMode)
        Me.Controls.Add(Me.GrpPreset)
        Me.Controls.Add(Me.GrpJog)
        Me.Controls.Add(Me.GrpHomeSearch)
        Me.Controls.Add(Me.GrpPositionSet)
        Me.Controls.Add(Me.GrpSplitPulse)
        Me.Controls.Add(Me.GrpJogPosition)
        Me.Controls.Add(Me.GrpTrace)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmJogStatus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Text = "Jog / Status"
        Me.GrpDestination.ResumeLayout(False)
        Me.GrpDestination.PerformLayout()
        Me.GrpStatus.ResumeLayout(False)
        Me.GrpStatus.PerformLayout()
        Me.GrpSpeedSelect.ResumeLayout(False)
        Me.GrpSpeedSelect.PerformLayout()
        Me.GrpJogMode.ResumeLayout(False)
        Me.GrpJogMode.PerformLayout()
        Me.GrpPreset.ResumeLayout(False)
        Me.GrpPreset.PerformLayout()
        Me.GrpJog.ResumeLayout(False)
        Me.GrpJog.PerformLayout()
        Me.GrpHomeSearch.ResumeLayout(False)
        Me.GrpHomeSearch.PerformLayout()
        Me.GrpPositionSet.ResumeLayout(False)
        Me.GrpPositionSet.PerformLayout()
        Me.GrpSplitPulse.ResumeLayout(False)
        Me.GrpSplitPulse.PerformLayout()
        Me.GrpJogPosition.ResumeLayout(False)
        Me.GrpJogPosition.PerformLayout()
        Me.GrpTrace.ResumeLayout(False)
        Me.GrpTrace.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrpDestination As System.Windows.Forms.GroupBox
    Friend WithEvents GrpStatus As System.Windows.Forms.GroupBox
    Friend WithEvents GrpSpeedSelect As System.Windows.Forms.GroupBox
    Friend WithEvents GrpJogMode As System.Windows.Forms.GroupBox
    Friend WithEvents GrpPreset As System.Windows.Forms.GroupBox
    Friend WithEvents GrpJog As System.Windows.Forms.GroupBox
    Friend WithEvents GrpHomeSearch As System.Windows.Forms.GroupBox
    Friend WithEvents GrpPositionSet As System.Windows.Forms.GroupBox
    Friend WithEvents GrpSplitPulse As System.Windows.Forms.GroupBox
    Friend WithEvents GrpJogPosition As System.Windows.Forms.GroupBox
    Friend WithEvents GrpTrace As System.Windows.Forms.GroupBox
    Friend WithEvents CmbDestination As System.Windows.Forms.ComboBox
    Friend WithEvents LblConnect As System.Windows.Forms.Label
    Friend WithEvents LblHeadPosition As System.Windows.Forms.Label
    Friend WithEvents LblHeadSpeed As System.Windows.Forms.Label
    Friend WithEvents LblHeadStatus As System.Windows.Forms.Label
    Friend WithEvents LblTitleX As System.Windows.Forms.Label
    Friend WithEvents LblPositionX As System.Windows.Forms.Label
    Friend WithEvents LblAxisScaleDriveStatus As System.Windows.Forms.Label
    Friend WithEvents LblSpeedDriveSpeedX As System.Windows.Forms.Label
    Friend WithEvents LblDriveStatusX As System.Windows.Forms.Label
    Friend WithEvents LblTitleY As System.Windows.Forms.Label
    Friend WithEvents LblPositionY As System.Windows.Forms.Label
    Friend WithEvents LblAxisScaleDriveStatusY As System.Windows.Forms.Label
    Friend WithEvents LblSpeedDriveSpeedY As System.Windows.Forms.Label
    Friend WithEvents LblDriveStatusY As System.Windows.Forms.Label
    Friend WithEvents ChkSpeedSelect1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSpeedSelect2 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSpeedSelect3 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSpeedSelect4 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSpeedSelect5 As System.Windows.Forms.CheckBox
    Friend WithEvents BtnSpeedSelectEdit As ButtonEx.ButtonEx
    Friend WithEvents ChkJogScan As System.Windows.Forms.CheckBox
    Friend WithEvents ChkJogContinuous As System.Windows.Forms.CheckBox
    Friend WithEvents ChkJogPreset As System.Windows.Forms.CheckBox
    Friend WithEvents LblPresetX As System.Windows.Forms.Label
    Friend WithEvents TxtJogPresetX As System.Windows.Forms.TextBox
    Friend WithEvents LblAxisScaleJog As System.Windows.Forms.Label
    Friend WithEvents LblPresetY As System.Windows.Forms.Label
    Friend WithEvents TxtJogPresetY As System.Windows.Forms.TextBox
    Friend WithEvents LblAxisScaleJogY As System.Windows.Forms.Label
    Friend WithEvents BtnJogUpperLeft As ButtonEx.ButtonEx
    Friend WithEvents BtnJogUpper As ButtonEx.ButtonEx
    Friend WithEvents BtnJogUpperRight As ButtonEx.ButtonEx
    Friend WithEvents BtnJogLeft As ButtonEx.ButtonEx
    Friend WithEvents BtnJogStopXY As ButtonEx.ButtonEx
    Friend WithEvents BtnJogRight As ButtonEx.ButtonEx
    Friend WithEvents BtnJogLowerLeft As ButtonEx.ButtonEx
    Friend WithEvents BtnJogLower As ButtonEx.ButtonEx
    Friend WithEvents BtnJogLowerRight As ButtonEx.ButtonEx
    Friend WithEvents BtnJogStopX As ButtonEx.ButtonEx
    Friend WithEvents BtnJogStopY As ButtonEx.ButtonEx
    Friend WithEvents ChkHomeSearchX As System.Windows.Forms.CheckBox
    Friend WithEvents ChkHomeSearchY As System.Windows.Forms.CheckBox
    Friend WithEvents BtnHomeSearchRun As ButtonEx.ButtonEx
    Friend WithEvents BtnHomeSearchStop As ButtonEx.ButtonEx
    Friend WithEvents BtnPositionClear As ButtonEx.ButtonEx
    Friend WithEvents BtnJogAbsPositionSetX As ButtonEx.ButtonEx
    Friend WithEvents BtnJogAbsPositionSetY As ButtonEx.ButtonEx
    Friend WithEvents BtnJogAbsPositionSetXY As ButtonEx.ButtonEx
    Friend WithEvents ChkJogSplutPulseX As System.Windows.Forms.CheckBox
    Friend WithEvents CmbSplitPulse As System.Windows.Forms.ComboBox
    Friend WithEvents ChkJogSplutPulseY As System.Windows.Forms.CheckBox
    Friend WithEvents CmbSplitPulseY As System.Windows.Forms.ComboBox
    Friend WithEvents ChkJogMotorFreeX As System.Windows.Forms.CheckBox
    Friend WithEvents ChkJogMotorFreeY As System.Windows.Forms.CheckBox
    Friend WithEvents BtnJogRevolutionLeft As ButtonEx.ButtonEx
    Friend WithEvents BtnJogRevolutionRight As ButtonEx.ButtonEx
    Friend WithEvents ChkJogPositionX As System.Windows.Forms.CheckBox
    Friend WithEvents ChkJogPositionY As System.Windows.Forms.CheckBox
    Friend WithEvents BtnJogPositionSetting As ButtonEx.ButtonEx
    Friend WithEvents PicPositionTrace As System.Windows.Forms.PictureBox
    Friend WithEvents LblGridX As System.Windows.Forms.Label
    Friend WithEvents TextGridX As System.Windows.Forms.TextBox
    Friend WithEvents LblGridY As System.Windows.Forms.Label
    Friend WithEvents TextGridY As System.Windows.Forms.TextBox
    Friend WithEvents LblErrorCode As System.Windows.Forms.Label
    Friend WithEvents LblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents TmrMain As System.Windows.Forms.Timer
    Friend WithEvents TmrError As System.Windows.Forms.Timer
End Class
