Partial Class FrmIoSignalStatus
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIoSignalStatus))
        Me.GbxControl = New System.Windows.Forms.GroupBox
        Me.GbxOutputP = New System.Windows.Forms.GroupBox
        Me.LblYErrorControlGray = New System.Windows.Forms.Label
        Me.LblYErrorControlRed = New System.Windows.Forms.Label
        Me.LblYDriveControlGray = New System.Windows.Forms.Label
        Me.LblYDriveControlRed = New System.Windows.Forms.Label
        Me.LblXErrorControlGray = New System.Windows.Forms.Label
        Me.LblXErrorControlRed = New System.Windows.Forms.Label
        Me.LblXDriveControlGray = New System.Windows.Forms.Label
        Me.LblXDriveControlRed = New System.Windows.Forms.Label
        Me.BtnYErrorControl = New ButtonEx.ButtonEx
        Me.BtnYDriveControl = New ButtonEx.ButtonEx
        Me.BtnXErrorControl = New ButtonEx.ButtonEx
        Me.BtnXDriveControl = New ButtonEx.ButtonEx
        Me.GbxInputP = New System.Windows.Forms.GroupBox
        Me.LblXControlGray = New System.Windows.Forms.Label
        Me.LblXControlRed = New System.Windows.Forms.Label
        Me.LblYControlGray = New System.Windows.Forms.Label
        Me.LblYControlRed = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.LblMode1ControlGray = New System.Windows.Forms.Label
        Me.LblMode1ControlRed = New System.Windows.Forms.Label
        Me.LblPgSel3ControlGray = New System.Windows.Forms.Label
        Me.LblPgSel3ControlRed = New System.Windows.Forms.Label
        Me.LblMode0ControlGray = New System.Windows.Forms.Label
        Me.LblMode0ControlRed = New System.Windows.Forms.Label
        Me.LblPgSel4ControlGray = New System.Windows.Forms.Label
        Me.LblPgSel4ControlRed = New System.Windows.Forms.Label
        Me.LblPgSel5ControlGray = New System.Windows.Forms.Label
        Me.LblPgSel5ControlRed = New System.Windows.Forms.Label
        Me.LblPgSel2ControlGray = New System.Windows.Forms.Label
        Me.LblPgSel2ControlRed = New System.Windows.Forms.Label
        Me.LblPgSel0ControlGray = New System.Windows.Forms.Label
        Me.LblPgSel0ControlRed = New System.Windows.Forms.Label
        Me.LblPgSel1ControlGray = New System.Windows.Forms.Label
        Me.LblPgSel1ControlRed = New System.Windows.Forms.Label
        Me.LblStopControlGray = New System.Windows.Forms.Label
        Me.LblStopControlRed = New System.Windows.Forms.Label
        Me.LblHomeControlGray = New System.Windows.Forms.Label
        Me.LblHomeControlRed = New System.Windows.Forms.Label
        Me.LblStartControlGray = New System.Windows.Forms.Label
        Me.LblStartControlRed = New System.Windows.Forms.Label
        Me.LblMode1Control = New System.Windows.Forms.Label
        Me.LblMode0Control = New System.Windows.Forms.Label
        Me.LblPgSel5Control = New System.Windows.Forms.Label
        Me.LblPgSel4Control = New System.Windows.Forms.Label
        Me.LblPgSel3Control = New System.Windows.Forms.Label
        Me.LblStopControl = New System.Windows.Forms.Label
        Me.LblPgSel1Control = New System.Windows.Forms.Label
        Me.LblPgSel0C = New System.Windows.Forms.Label
        Me.LblPgSel2Control = New System.Windows.Forms.Label
        Me.LblStartControl = New System.Windows.Forms.Label
        Me.LblHomeControl = New System.Windows.Forms.Label
        Me.GbxYAxis = New System.Windows.Forms.GroupBox
        Me.GbxInputY = New System.Windows.Forms.GroupBox
        Me.LblEmgYGray = New System.Windows.Forms.Label
        Me.LblEmgYRed = New System.Windows.Forms.Label
        Me.LblLmtpYGray = New System.Windows.Forms.Label
        Me.LblLmtpYRed = New System.Windows.Forms.Label
        Me.LblLmtmYGray = New System.Windows.Forms.Label
        Me.LblLmtmYRed = New System.Windows.Forms.Label
        Me.LblEczYGray = New System.Windows.Forms.Label
        Me.LblEczYRed = New System.Windows.Forms.Label
        Me.LblEcaYGray = New System.Windows.Forms.Label
        Me.LblEcaYRed = New System.Windows.Forms.Label
        Me.LblEcbYGray = New System.Windows.Forms.Label
        Me.LblEcbYRed = New System.Windows.Forms.Label
        Me.LblIn1YGray = New System.Windows.Forms.Label
        Me.LblIn1YRed = New System.Windows.Forms.Label
        Me.LblIn0YGray = New System.Windows.Forms.Label
        Me.LblIn0YRed = New System.Windows.Forms.Label
        Me.LblZpYGray = New System.Windows.Forms.Label
        Me.LblZpYRed = New System.Windows.Forms.Label
        Me.LblHomeYGray = New System.Windows.Forms.Label
        Me.LblHomeYRed = New System.Windows.Forms.Label
        Me.LblZpY = New System.Windows.Forms.Label
        Me.LblHomeY = New System.Windows.Forms.Label
        Me.LblEczY = New System.Windows.Forms.Label
        Me.LblEcaY = New System.Windows.Forms.Label
        Me.LblEcbY = New System.Windows.Forms.Label
        Me.LblIn0Y = New System.Windows.Forms.Label
        Me.LblIn1Y = New System.Windows.Forms.Label
        Me.LblLmtpY = New System.Windows.Forms.Label
        Me.LblLmtmY = New System.Windows.Forms.Label
        Me.LblEmgY = New System.Windows.Forms.Label
        Me.GbxOutputY = New System.Windows.Forms.GroupBox
        Me.LblOut1YGray = New System.Windows.Forms.Label
        Me.LblOut1YRed = New System.Windows.Forms.Label
        Me.LblOut0YGray = New System.Windows.Forms.Label
        Me.LblOut0YRed = New System.Windows.Forms.Label
        Me.BtnOut1Y = New ButtonEx.ButtonEx
        Me.BtnOut0Y = New ButtonEx.ButtonEx
        Me.GbxXAxis = New System.Windows.Forms.GroupBox
        Me.GbxOutputX = New System.Windows.Forms.GroupBox
        Me.LblOut1XGray = New System.Windows.Forms.Label
        Me.LblOut1XRed = New System.Windows.Forms.Label
        Me.LblOut0XGray = New System.Windows.Forms.Label
        Me.LblOut0XRed = New System.Windows.Forms.Label
        Me.BtnOut1X = New ButtonEx.ButtonEx
        Me.BtnOut0X = New ButtonEx.ButtonEx
        Me.GbxInputX = New System.Windows.Forms.GroupBox
        Me.LblEmgXGray = New System.Windows.Forms.Label
        Me.LblEmgXRed = New System.Windows.Forms.Label
        Me.LblLmtpXGray = New System.Windows.Forms.Label
        Me.LblLmtpXRed = New System.Windows.Forms.Label
        Me.LblLmtmXGray = New System.Windows.Forms.Label
        Me.LblLmtmXRed = New System.Windows.Forms.Label
        Me.LblEczXGray = New System.Windows.Forms.Label
        Me.LblEczXRed = New System.Windows.Forms.Label
        Me.LblEcaXGray = New System.Windows.Forms.Label
        Me.LblEcaXRed = New System.Windows.Forms.Label
        Me.LblEcbXGray = New System.Windows.Forms.Label
        Me.LblEcbXRed = New System.Windows.Forms.Label
        Me.LblIn1XGray = New System.Windows.Forms.Label
        Me.LblIn1XRed = New System.Windows.Forms.Label
        Me.LblIn0XGray = New System.Windows.Forms.Label
        Me.LblIn0XRed = New System.Windows.Forms.Label
        Me.LblZpXGray = New System.Windows.Forms.Label
        Me.LblZpXRed = New System.Windows.Forms.Label
        Me.LblHomeXGray = New System.Windows.Forms.Label
        Me.LblHomeXRed = New System.Windows.Forms.Label
        Me.LblEmgX = New System.Windows.Forms.Label
        Me.LblLmtmX = New System.Windows.Forms.Label
        Me.LblLmtpX = New System.Windows.Forms.Label
        Me.LblIn1X = New System.Windows.Forms.Label
        Me.LblIn0X = New System.Windows.Forms.Label
        Me.LblEcbX = New System.Windows.Forms.Label
        Me.LblEcaX = New System.Windows.Forms.Label
        Me.LblEczX = New System.Windows.Forms.Label
        Me.LblHomeX = New System.Windows.Forms.Label
        Me.LblZpX = New System.Windows.Forms.Label
        Me.GbxLed = New System.Windows.Forms.GroupBox
        Me.BtnYDriveErrorLed = New ButtonEx.ButtonEx
        Me.LblPowerLedGray = New System.Windows.Forms.Label
        Me.BtnXDriveErrorLed = New ButtonEx.ButtonEx
        Me.LblPowerLedRed = New System.Windows.Forms.Label
        Me.BtnPowerLed = New ButtonEx.ButtonEx
        Me.LblYDriveErrorLedGray = New System.Windows.Forms.Label
        Me.LblXDriveErrorLedGray = New System.Windows.Forms.Label
        Me.LblYDriveErrorLedRed = New System.Windows.Forms.Label
        Me.LblXDriveErrorLedRed = New System.Windows.Forms.Label
        Me.GbxCondition = New System.Windows.Forms.GroupBox
        Me.LblUnitName = New System.Windows.Forms.Label
        Me.LblUnitTitle = New System.Windows.Forms.Label
        Me.PicConditionOff = New System.Windows.Forms.PictureBox
        Me.LabelCondition = New System.Windows.Forms.Label
        Me.PicConditionOn = New System.Windows.Forms.PictureBox
        Me.BtnOk = New ButtonEx.ButtonEx
        Me.GcZoom1 = New GrapeCity.Win.MultiTouch.GcZoom(Me.components)
        Me.GbxControl.SuspendLayout()
        Me.GbxOutputP.SuspendLayout()
        Me.GbxInputP.SuspendLayout()
        Me.GbxYAxis.SuspendLayout()
        Me.GbxInputY.SuspendLayout()
        Me.GbxOutputY.SuspendLayout()
        Me.GbxXAxis.SuspendLayout()
        Me.GbxOutputX.SuspendLayout()
        Me.GbxInputX.SuspendLayout()
        Me.GbxLed.SuspendLayout()
        Me.GbxCondition.SuspendLayout()
        CType(Me.PicConditionOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicConditionOn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GbxControl
        '
        Me.GbxControl.BackColor = System.Drawing.SystemColors.Control
        Me.GbxControl.Controls.Add(Me.GbxOutputP)
        Me.GbxControl.Controls.Add(Me.GbxInputP)
        Me.GbxControl.ForeColor = System.Drawing.Color.Blue
        Me.GbxControl.Location = New System.Drawing.Point(15, 348)
        Me.GbxControl.Name = "GbxControl"
        Me.GbxControl.Padding = New System.Windows.Forms.Padding(0)
        Me.GbxControl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GbxControl.Size = New System.Drawing.Size(694, 166)
        Me.GbxControl.TabIndex = 40
        Me.GbxControl.TabStop = False
        Me.GbxControl.Text = "Parallel control"
        '
        'GbxOutputP
        '
        Me.GbxOutputP.BackColor = System.Drawing.SystemColors.Control
        Me.GbxOutputP.Controls.Add(Me.LblYErrorControlGray)
        Me.GbxOutputP.Controls.Add(Me.LblYErrorControlRed)
        Me.GbxOutputP.Controls.Add(Me.LblYDriveControlGray)
        Me.GbxOutputP.Controls.Add(Me.LblYDriveControlRed)
        Me.GbxOutputP.Controls.Add(Me.LblXErrorControlGray)
        Me.GbxOutputP.Controls.Add(Me.LblXErrorControlRed)
        Me.GbxOutputP.Controls.Add(Me.LblXDriveControlGray)
        Me.GbxOutputP.Controls.Add(Me.LblXDriveControlRed)
        Me.GbxOutputP.Controls.Add(Me.BtnYErrorControl)
        Me.GbxOutputP.Controls.Add(Me.BtnYDriveControl)
        Me.GbxOutputP.Controls.Add(Me.BtnXErrorControl)
        Me.GbxOutputP.Controls.Add(Me.BtnXDriveControl)
        Me.GbxOutputP.ForeColor = System.Drawing.Color.Blue
        Me.GbxOutputP.Location = New System.Drawing.Point(396, 15)
        Me.GbxOutputP.Name = "GbxOutputP"
        Me.GbxOutputP.Padding = New System.Windows.Forms.Padding(0)
        Me.GbxOutputP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GbxOutputP.Size = New System.Drawing.Size(280, 139)
        Me.GbxOutputP.TabIndex = 49
        Me.GbxOutputP.TabStop = False
        Me.GbxOutputP.Text = "Output"
        '
        'LblYErrorControlGray
        '
        Me.LblYErrorControlGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblYErrorControlGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYErrorControlGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblYErrorControlGray.Image = CType(resources.GetObject("LblYErrorControlGray.Image"), System.Drawing.Image)
        Me.LblYErrorControlGray.Location = New System.Drawing.Point(144, 54)
        Me.LblYErrorControlGray.Name = "LblYErrorControlGray"
        Me.LblYErrorControlGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYErrorControlGray.Size = New System.Drawing.Size(20, 20)
        Me.LblYErrorControlGray.TabIndex = 114
        '
        'LblYErrorControlRed
        '
        Me.LblYErrorControlRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblYErrorControlRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYErrorControlRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblYErrorControlRed.Image = My.Resources.Resources.ConditionRed
        Me.LblYErrorControlRed.Location = New System.Drawing.Point(144, 54)
        Me.LblYErrorControlRed.Name = "LblYErrorControlRed"
        Me.LblYErrorControlRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYErrorControlRed.Size = New System.Drawing.Size(20, 20)
        Me.LblYErrorControlRed.TabIndex = 113
        Me.LblYErrorControlRed.Visible = False
        '
        'LblYDriveControlGray
        '
        Me.LblYDriveControlGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblYDriveControlGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYDriveControlGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblYDriveControlGray.Image = CType(resources.GetObject("LblYDriveControlGray.Image"), System.Drawing.Image)
        Me.LblYDriveControlGray.Location = New System.Drawing.Point(18, 54)
        Me.LblYDriveControlGray.Name = "LblYDriveControlGray"
        Me.LblYDriveControlGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYDriveControlGray.Size = New System.Drawing.Size(20, 20)
        Me.LblYDriveControlGray.TabIndex = 112
        '
        'LblYDriveControlRed
        '
        Me.LblYDriveControlRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblYDriveControlRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYDriveControlRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblYDriveControlRed.Image = My.Resources.Resources.ConditionRed
        Me.LblYDriveControlRed.Location = New System.Drawing.Point(18, 54)
        Me.LblYDriveControlRed.Name = "LblYDriveControlRed"
        Me.LblYDriveControlRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYDriveControlRed.Size = New System.Drawing.Size(20, 20)
        Me.LblYDriveControlRed.TabIndex = 111
        Me.LblYDriveControlRed.Visible = False
        '
        'LblXErrorControlGray
        '
        Me.LblXErrorControlGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblXErrorControlGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXErrorControlGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXErrorControlGray.Image = CType(resources.GetObject("LblXErrorControlGray.Image"), System.Drawing.Image)
        Me.LblXErrorControlGray.Location = New System.Drawing.Point(144, 24)
        Me.LblXErrorControlGray.Name = "LblXErrorControlGray"
        Me.LblXErrorControlGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXErrorControlGray.Size = New System.Drawing.Size(20, 20)
        Me.LblXErrorControlGray.TabIndex = 110
        '
        'LblXErrorControlRed
        '
        Me.LblXErrorControlRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblXErrorControlRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXErrorControlRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXErrorControlRed.Image = My.Resources.Resources.ConditionRed
        Me.LblXErrorControlRed.Location = New System.Drawing.Point(144, 24)
        Me.LblXErrorControlRed.Name = "LblXErrorControlRed"
        Me.LblXErrorControlRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXErrorControlRed.Size = New System.Drawing.Size(20, 20)
        Me.LblXErrorControlRed.TabIndex = 109
        Me.LblXErrorControlRed.Visible = False
        '
        'LblXDriveControlGray
        '
        Me.LblXDriveControlGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblXDriveControlGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXDriveControlGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXDriveControlGray.Image = CType(resources.GetObject("LblXDriveControlGray.Image"), System.Drawing.Image)
        Me.LblXDriveControlGray.Location = New System.Drawing.Point(18, 24)
        Me.LblXDriveControlGray.Name = "LblXDriveControlGray"
        Me.LblXDriveControlGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXDriveControlGray.Size = New System.Drawing.Size(20, 20)
        Me.LblXDriveControlGray.TabIndex = 108
        '
        'LblXDriveControlRed
        '
        Me.LblXDriveControlRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblXDriveControlRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXDriveControlRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXDriveControlRed.Image = My.Resources.Resources.ConditionRed
        Me.LblXDriveControlRed.Location = New System.Drawing.Point(18, 24)
        Me.LblXDriveControlRed.Name = "LblXDriveControlRed"
        Me.LblXDriveControlRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXDriveControlRed.Size = New System.Drawing.Size(20, 20)
        Me.LblXDriveControlRed.TabIndex = 107
        Me.LblXDriveControlRed.Visible = False
        '
        'BtnYErrorControl
        '
        Me.BtnYErrorControl.ColorMode = CType(0, Short)
        Me.BtnYErrorControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnYErrorControl.Location = New System.Drawing.Point(168, 51)
        Me.BtnYErrorControl.Name = "BtnYErrorControl"
        Me.BtnYErrorControl.SelectColor = System.Drawing.Color.Empty
        Me.BtnYErrorControl.Size = New System.Drawing.Size(79, 25)
        Me.BtnYErrorControl.TabIndex = 79
        Me.BtnYErrorControl.Text = "Y Error"
        Me.BtnYErrorControl.UseVisualStyleBackColor = True
        '
        'BtnYDriveControl
        '
        Me.BtnYDriveControl.ColorMode = CType(0, Short)
        Me.BtnYDriveControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnYDriveControl.Location = New System.Drawing.Point(42, 51)
        Me.BtnYDriveControl.Name = "BtnYDriveControl"
        Me.BtnYDriveControl.SelectColor = System.Drawing.Color.Empty
        Me.BtnYDriveControl.Size = New System.Drawing.Size(79, 25)
        Me.BtnYDriveControl.TabIndex = 78
        Me.BtnYDriveControl.Text = "Y Drive"
        Me.BtnYDriveControl.UseVisualStyleBackColor = True
        '
        'BtnXErrorControl
        '
        Me.BtnXErrorControl.ColorMode = CType(0, Short)
        Me.BtnXErrorControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnXErrorControl.Location = New System.Drawing.Point(168, 21)
        Me.BtnXErrorControl.Name = "BtnXErrorControl"
        Me.BtnXErrorControl.SelectColor = System.Drawing.Color.Empty
        Me.BtnXErrorControl.Size = New System.Drawing.Size(79, 25)
        Me.BtnXErrorControl.TabIndex = 77
        Me.BtnXErrorControl.Text = "X Error"
        Me.BtnXErrorControl.UseVisualStyleBackColor = True
        '
        'BtnXDriveControl
        '
        Me.BtnXDriveControl.ColorMode = CType(0, Short)
        Me.BtnXDriveControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnXDriveControl.Location = New System.Drawing.Point(42, 21)
        Me.BtnXDriveControl.Name = "BtnXDriveControl"
        Me.BtnXDriveControl.SelectColor = System.Drawing.Color.Empty
        Me.BtnXDriveControl.Size = New System.Drawing.Size(79, 25)
        Me.BtnXDriveControl.TabIndex = 76
        Me.BtnXDriveControl.Text = "X Drive"
        Me.BtnXDriveControl.UseVisualStyleBackColor = True
        '
        'GbxInputP
        '
        Me.GbxInputP.BackColor = System.Drawing.SystemColors.Control
        Me.GbxInputP.Controls.Add(Me.LblXControlGray)
        Me.GbxInputP.Controls.Add(Me.LblXControlRed)
        Me.GbxInputP.Controls.Add(Me.LblYControlGray)
        Me.GbxInputP.Controls.Add(Me.LblYControlRed)
        Me.GbxInputP.Controls.Add(Me.Label8)
        Me.GbxInputP.Controls.Add(Me.Label9)
        Me.GbxInputP.Controls.Add(Me.LblMode1ControlGray)
        Me.GbxInputP.Controls.Add(Me.LblMode1ControlRed)
        Me.GbxInputP.Controls.Add(Me.LblPgSel3ControlGray)
        Me.GbxInputP.Controls.Add(Me.LblPgSel3ControlRed)
        Me.GbxInputP.Controls.Add(Me.LblMode0ControlGray)
        Me.GbxInputP.Controls.Add(Me.LblMode0ControlRed)
        Me.GbxInputP.Controls.Add(Me.LblPgSel4ControlGray)
        Me.GbxInputP.Controls.Add(Me.LblPgSel4ControlRed)
        Me.GbxInputP.Controls.Add(Me.LblPgSel5ControlGray)
        Me.GbxInputP.Controls.Add(Me.LblPgSel5ControlRed)
        Me.GbxInputP.Controls.Add(Me.LblPgSel2ControlGray)
        Me.GbxInputP.Controls.Add(Me.LblPgSel2ControlRed)
        Me.GbxInputP.Controls.Add(Me.LblPgSel0ControlGray)
        Me.GbxInputP.Controls.Add(Me.LblPgSel0ControlRed)
        Me.GbxInputP.Controls.Add(Me.LblPgSel1ControlGray)
        Me.GbxInputP.Controls.Add(Me.LblPgSel1ControlRed)
        Me.GbxInputP.Controls.Add(Me.LblStopControlGray)
        Me.GbxInputP.Controls.Add(Me.LblStopControlRed)
        Me.GbxInputP.Controls.Add(Me.LblHomeControlGray)
        Me.GbxInputP.Controls.Add(Me.LblHomeControlRed)
        Me.GbxInputP.Controls.Add(Me.LblStartControlGray)
        Me.GbxInputP.Controls.Add(Me.LblStartControlRed)
        Me.GbxInputP.Controls.Add(Me.LblMode1Control)
        Me.GbxInputP.Controls.Add(Me.LblMode0Control)
        Me.GbxInputP.Controls.Add(Me.LblPgSel5Control)
        Me.GbxInputP.Controls.Add(Me.LblPgSel4Control)
        Me.GbxInputP.Controls.Add(Me.LblPgSel3Control)
        Me.GbxInputP.Controls.Add(Me.LblStopControl)
        Me.GbxInputP.Controls.Add(Me.LblPgSel1Control)
        Me.GbxInputP.Controls.Add(Me.LblPgSel0C)
        Me.GbxInputP.Controls.Add(Me.LblPgSel2Control)
        Me.GbxInputP.Controls.Add(Me.LblStartControl)
        Me.GbxInputP.Controls.Add(Me.LblHomeControl)
        Me.GbxInputP.ForeColor = System.Drawing.Color.Blue
        Me.GbxInputP.Location = New System.Drawing.Point(18, 15)
        Me.GbxInputP.Name = "GbxInputP"
        Me.GbxInputP.Padding = New System.Windows.Forms.Padding(0)
        Me.GbxInputP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GbxInputP.Size = New System.Drawing.Size(367, 139)
        Me.GbxInputP.TabIndex = 38
        Me.GbxInputP.TabStop = False
        Me.GbxInputP.Text = "Input"
        '
        'LblXControlGray
        '
        Me.LblXControlGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblXControlGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXControlGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXControlGray.Image = CType(resources.GetObject("LblXControlGray.Image"), System.Drawing.Image)
        Me.LblXControlGray.Location = New System.Drawing.Point(110, 81)
        Me.LblXControlGray.Name = "LblXControlGray"
        Me.LblXControlGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXControlGray.Size = New System.Drawing.Size(20, 20)
        Me.LblXControlGray.TabIndex = 134
        '
        'LblXControlRed
        '
        Me.LblXControlRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblXControlRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXControlRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXControlRed.Image = My.Resources.Resources.ConditionRed
        Me.LblXControlRed.Location = New System.Drawing.Point(110, 81)
        Me.LblXControlRed.Name = "LblXControlRed"
        Me.LblXControlRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXControlRed.Size = New System.Drawing.Size(20, 20)
        Me.LblXControlRed.TabIndex = 133
        Me.LblXControlRed.Visible = False
        '
        'LblYControlGray
        '
        Me.LblYControlGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblYControlGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYControlGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblYControlGray.Image = CType(resources.GetObject("LblYControlGray.Image"), System.Drawing.Image)
        Me.LblYControlGray.Location = New System.Drawing.Point(192, 81)
        Me.LblYControlGray.Name = "LblYControlGray"
        Me.LblYControlGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYControlGray.Size = New System.Drawing.Size(20, 20)
        Me.LblYControlGray.TabIndex = 132
        '
        'LblYControlRed
        '
        Me.LblYControlRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblYControlRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYControlRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblYControlRed.Image = My.Resources.Resources.ConditionRed
        Me.LblYControlRed.Location = New System.Drawing.Point(192, 81)
        Me.LblYControlRed.Name = "LblYControlRed"
        Me.LblYControlRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYControlRed.Size = New System.Drawing.Size(20, 20)
        Me.LblYControlRed.TabIndex = 131
        Me.LblYControlRed.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(216, 84)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 130
        Me.Label8.Text = "Y"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(134, 84)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(40, 16)
        Me.Label9.TabIndex = 129
        Me.Label9.Text = "X"
        '
        'LblMode1ControlGray
        '
        Me.LblMode1ControlGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblMode1ControlGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMode1ControlGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMode1ControlGray.Image = CType(resources.GetObject("LblMode1ControlGray.Image"), System.Drawing.Image)
        Me.LblMode1ControlGray.Location = New System.Drawing.Point(280, 111)
        Me.LblMode1ControlGray.Name = "LblMode1ControlGray"
        Me.LblMode1ControlGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMode1ControlGray.Size = New System.Drawing.Size(20, 20)
        Me.LblMode1ControlGray.TabIndex = 128
        '
        'LblMode1ControlRed
        '
        Me.LblMode1ControlRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblMode1ControlRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMode1ControlRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMode1ControlRed.Image = My.Resources.Resources.ConditionRed
        Me.LblMode1ControlRed.Location = New System.Drawing.Point(280, 111)
        Me.LblMode1ControlRed.Name = "LblMode1ControlRed"
        Me.LblMode1ControlRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMode1ControlRed.Size = New System.Drawing.Size(20, 20)
        Me.LblMode1ControlRed.TabIndex = 127
        Me.LblMode1ControlRed.Visible = False
        '
        'LblPgSel3ControlGray
        '
        Me.LblPgSel3ControlGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel3ControlGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel3ControlGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel3ControlGray.Image = CType(resources.GetObject("LblPgSel3ControlGray.Image"), System.Drawing.Image)
        Me.LblPgSel3ControlGray.Location = New System.Drawing.Point(110, 51)
        Me.LblPgSel3ControlGray.Name = "LblPgSel3ControlGray"
        Me.LblPgSel3ControlGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel3ControlGray.Size = New System.Drawing.Size(20, 20)
        Me.LblPgSel3ControlGray.TabIndex = 126
        '
        'LblPgSel3ControlRed
        '
        Me.LblPgSel3ControlRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel3ControlRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel3ControlRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel3ControlRed.Image = My.Resources.Resources.ConditionRed
        Me.LblPgSel3ControlRed.Location = New System.Drawing.Point(110, 53)
        Me.LblPgSel3ControlRed.Name = "LblPgSel3ControlRed"
        Me.LblPgSel3ControlRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel3ControlRed.Size = New System.Drawing.Size(20, 20)
        Me.LblPgSel3ControlRed.TabIndex = 125
        Me.LblPgSel3ControlRed.Visible = False
        '
        'LblMode0ControlGray
        '
        Me.LblMode0ControlGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblMode0ControlGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMode0ControlGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMode0ControlGray.Image = CType(resources.GetObject("LblMode0ControlGray.Image"), System.Drawing.Image)
        Me.LblMode0ControlGray.Location = New System.Drawing.Point(280, 81)
        Me.LblMode0ControlGray.Name = "LblMode0ControlGray"
        Me.LblMode0ControlGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMode0ControlGray.Size = New System.Drawing.Size(20, 20)
        Me.LblMode0ControlGray.TabIndex = 124
        '
        'LblMode0ControlRed
        '
        Me.LblMode0ControlRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblMode0ControlRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMode0ControlRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMode0ControlRed.Image = My.Resources.Resources.ConditionRed
        Me.LblMode0ControlRed.Location = New System.Drawing.Point(280, 81)
        Me.LblMode0ControlRed.Name = "LblMode0ControlRed"
        Me.LblMode0ControlRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMode0ControlRed.Size = New System.Drawing.Size(20, 20)
        Me.LblMode0ControlRed.TabIndex = 123
        Me.LblMode0ControlRed.Visible = False
        '
        'LblPgSel4ControlGray
        '
        Me.LblPgSel4ControlGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel4ControlGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel4ControlGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel4ControlGray.Image = CType(resources.GetObject("LblPgSel4ControlGray.Image"), System.Drawing.Image)
        Me.LblPgSel4ControlGray.Location = New System.Drawing.Point(192, 51)
        Me.LblPgSel4ControlGray.Name = "LblPgSel4ControlGray"
        Me.LblPgSel4ControlGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel4ControlGray.Size = New System.Drawing.Size(20, 20)
        Me.LblPgSel4ControlGray.TabIndex = 122
        '
        'LblPgSel4ControlRed
        '
        Me.LblPgSel4ControlRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel4ControlRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel4ControlRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel4ControlRed.Image = My.Resources.Resources.ConditionRed
        Me.LblPgSel4ControlRed.Location = New System.Drawing.Point(192, 51)
        Me.LblPgSel4ControlRed.Name = "LblPgSel4ControlRed"
        Me.LblPgSel4ControlRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel4ControlRed.Size = New System.Drawing.Size(20, 20)
        Me.LblPgSel4ControlRed.TabIndex = 121
        Me.LblPgSel4ControlRed.Visible = False
        '
        'LblPgSel5ControlGray
        '
        Me.LblPgSel5ControlGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel5ControlGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel5ControlGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel5ControlGray.Image = CType(resources.GetObject("LblPgSel5ControlGray.Image"), System.Drawing.Image)
        Me.LblPgSel5ControlGray.Location = New System.Drawing.Point(280, 51)
        Me.LblPgSel5ControlGray.Name = "LblPgSel5ControlGray"
        Me.LblPgSel5ControlGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel5ControlGray.Size = New System.Drawing.Size(20, 20)
        Me.LblPgSel5ControlGray.TabIndex = 120
        '
        'LblPgSel5ControlRed
        '
        Me.LblPgSel5ControlRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel5ControlRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel5ControlRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel5ControlRed.Image = My.Resources.Resources.ConditionRed
        Me.LblPgSel5ControlRed.Location = New System.Drawing.Point(280, 51)
        Me.LblPgSel5ControlRed.Name = "LblPgSel5ControlRed"
        Me.LblPgSel5ControlRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel5ControlRed.Size = New System.Drawing.Size(20, 20)
        Me.LblPgSel5ControlRed.TabIndex = 119
        Me.LblPgSel5ControlRed.Visible = False
        '
        'LblPgSel2ControlGray
        '
        Me.LblPgSel2ControlGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel2ControlGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel2ControlGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel2ControlGray.Image = CType(resources.GetObject("LblPgSel2ControlGray.Image"), System.Drawing.Image)
        Me.LblPgSel2ControlGray.Location = New System.Drawing.Point(280, 21)
        Me.LblPgSel2ControlGray.Name = "LblPgSel2ControlGray"
        Me.LblPgSel2ControlGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel2ControlGray.Size = New System.Drawing.Size(20, 20)
        Me.LblPgSel2ControlGray.TabIndex = 118
        '
        'LblPgSel2ControlRed
        '
        Me.LblPgSel2ControlRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel2ControlRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel2ControlRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel2ControlRed.Image = My.Resources.Resources.ConditionRed
        Me.LblPgSel2ControlRed.Location = New System.Drawing.Point(280, 23)
        Me.LblPgSel2ControlRed.Name = "LblPgSel2ControlRed"
        Me.LblPgSel2ControlRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel2ControlRed.Size = New System.Drawing.Size(20, 20)
        Me.LblPgSel2ControlRed.TabIndex = 117
        Me.LblPgSel2ControlRed.Visible = False
        '
        'LblPgSel0ControlGray
        '
        Me.LblPgSel0ControlGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel0ControlGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel0ControlGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel0ControlGray.Image = CType(resources.GetObject("LblPgSel0ControlGray.Image"), System.Drawing.Image)
        Me.LblPgSel0ControlGray.Location = New System.Drawing.Point(110, 21)
        Me.LblPgSel0ControlGray.Name = "LblPgSel0ControlGray"
        Me.LblPgSel0ControlGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel0ControlGray.Size = New System.Drawing.Size(20, 20)
        Me.LblPgSel0ControlGray.TabIndex = 116
        '
        'LblPgSel0ControlRed
        '
        Me.LblPgSel0ControlRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel0ControlRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel0ControlRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel0ControlRed.Image = My.Resources.Resources.ConditionRed
        Me.LblPgSel0ControlRed.Location = New System.Drawing.Point(110, 21)
        Me.LblPgSel0ControlRed.Name = "LblPgSel0ControlRed"
        Me.LblPgSel0ControlRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel0ControlRed.Size = New System.Drawing.Size(20, 20)
        Me.LblPgSel0ControlRed.TabIndex = 115
        Me.LblPgSel0ControlRed.Visible = False
        '
        'LblPgSel1ControlGray
        '
        Me.LblPgSel1ControlGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel1ControlGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel1ControlGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel1ControlGray.Image = CType(resources.GetObject("LblPgSel1ControlGray.Image"), System.Drawing.Image)
        Me.LblPgSel1ControlGray.Location = New System.Drawing.Point(192, 21)
        Me.LblPgSel1ControlGray.Name = "LblPgSel1ControlGray"
        Me.LblPgSel1ControlGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel1ControlGray.Size = New System.Drawing.Size(20, 20)
        Me.LblPgSel1ControlGray.TabIndex = 114
        '
        'LblPgSel1ControlRed
        '
        Me.LblPgSel1ControlRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel1ControlRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel1ControlRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel1ControlRed.Image = My.Resources.Resources.ConditionRed
        Me.LblPgSel1ControlRed.Location = New System.Drawing.Point(192, 21)
        Me.LblPgSel1ControlRed.Name = "LblPgSel1ControlRed"
        Me.LblPgSel1ControlRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel1ControlRed.Size = New System.Drawing.Size(20, 20)
        Me.LblPgSel1ControlRed.TabIndex = 113
        Me.LblPgSel1ControlRed.Visible = False
        '
        'LblStopControlGray
        '
        Me.LblStopControlGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblStopControlGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblStopControlGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblStopControlGray.Image = CType(resources.GetObject("LblStopControlGray.Image"), System.Drawing.Image)
        Me.LblStopControlGray.Location = New System.Drawing.Point(18, 81)
        Me.LblStopControlGray.Name = "LblStopControlGray"
        Me.LblStopControlGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblStopControlGray.Size = New System.Drawing.Size(20, 20)
        Me.LblStopControlGray.TabIndex = 112
        '
        'LblStopControlRed
        '
        Me.LblStopControlRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblStopControlRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblStopControlRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblStopControlRed.Image = My.Resources.Resources.ConditionRed
        Me.LblStopControlRed.Location = New System.Drawing.Point(18, 81)
        Me.LblStopControlRed.Name = "LblStopControlRed"
        Me.LblStopControlRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblStopControlRed.Size = New System.Drawing.Size(20, 20)
        Me.LblStopControlRed.TabIndex = 111
        Me.LblStopControlRed.Visible = False
        '
        'LblHomeControlGray
        '
        Me.LblHomeControlGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblHomeControlGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblHomeControlGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblHomeControlGray.Image = CType(resources.GetObject("LblHomeControlGray.Image"), System.Drawing.Image)
        Me.LblHomeControlGray.Location = New System.Drawing.Point(18, 21)
        Me.LblHomeControlGray.Name = "LblHomeControlGray"
        Me.LblHomeControlGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblHomeControlGray.Size = New System.Drawing.Size(20, 20)
        Me.LblHomeControlGray.TabIndex = 110
        '
        'LblHomeControlRed
        '
        Me.LblHomeControlRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblHomeControlRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblHomeControlRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblHomeControlRed.Image = My.Resources.Resources.ConditionRed
        Me.LblHomeControlRed.Location = New System.Drawing.Point(18, 21)
        Me.LblHomeControlRed.Name = "LblHomeControlRed"
        Me.LblHomeControlRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblHomeControlRed.Size = New System.Drawing.Size(20, 20)
        Me.LblHomeControlRed.TabIndex = 109
        Me.LblHomeControlRed.Visible = False
        '
        'LblStartControlGray
        '
        Me.LblStartControlGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblStartControlGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblStartControlGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblStartControlGray.Image = CType(resources.GetObject("LblStartControlGray.Image"), System.Drawing.Image)
        Me.LblStartControlGray.Location = New System.Drawing.Point(18, 51)
        Me.LblStartControlGray.Name = "LblStartControlGray"
        Me.LblStartControlGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblStartControlGray.Size = New System.Drawing.Size(20, 20)
        Me.LblStartControlGray.TabIndex = 108
        '
        'LblStartControlRed
        '
        Me.LblStartControlRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblStartControlRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblStartControlRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblStartControlRed.Image = My.Resources.Resources.ConditionRed
        Me.LblStartControlRed.Location = New System.Drawing.Point(18, 51)
        Me.LblStartControlRed.Name = "LblStartControlRed"
        Me.LblStartControlRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblStartControlRed.Size = New System.Drawing.Size(20, 20)
        Me.LblStartControlRed.TabIndex = 107
        Me.LblStartControlRed.Visible = False
        '
        'LblMode1Control
        '
        Me.LblMode1Control.BackColor = System.Drawing.SystemColors.Control
        Me.LblMode1Control.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMode1Control.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMode1Control.Location = New System.Drawing.Point(304, 114)
        Me.LblMode1Control.Name = "LblMode1Control"
        Me.LblMode1Control.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMode1Control.Size = New System.Drawing.Size(50, 16)
        Me.LblMode1Control.TabIndex = 54
        Me.LblMode1Control.Text = "MODE1"
        '
        'LblMode0Control
        '
        Me.LblMode0Control.BackColor = System.Drawing.SystemColors.Control
        Me.LblMode0Control.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMode0Control.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMode0Control.Location = New System.Drawing.Point(304, 84)
        Me.LblMode0Control.Name = "LblMode0Control"
        Me.LblMode0Control.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMode0Control.Size = New System.Drawing.Size(50, 16)
        Me.LblMode0Control.TabIndex = 48
        Me.LblMode0Control.Text = "MODE0"
        '
        'LblPgSel5Control
        '
        Me.LblPgSel5Control.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel5Control.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel5Control.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel5Control.Location = New System.Drawing.Point(304, 54)
        Me.LblPgSel5Control.Name = "LblPgSel5Control"
        Me.LblPgSel5Control.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel5Control.Size = New System.Drawing.Size(40, 16)
        Me.LblPgSel5Control.TabIndex = 47
        Me.LblPgSel5Control.Text = "PSL5"
        '
        'LblPgSel4Control
        '
        Me.LblPgSel4Control.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel4Control.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel4Control.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel4Control.Location = New System.Drawing.Point(216, 54)
        Me.LblPgSel4Control.Name = "LblPgSel4Control"
        Me.LblPgSel4Control.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel4Control.Size = New System.Drawing.Size(40, 16)
        Me.LblPgSel4Control.TabIndex = 46
        Me.LblPgSel4Control.Text = "PSL4"
        '
        'LblPgSel3Control
        '
        Me.LblPgSel3Control.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel3Control.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel3Control.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel3Control.Location = New System.Drawing.Point(134, 54)
        Me.LblPgSel3Control.Name = "LblPgSel3Control"
        Me.LblPgSel3Control.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel3Control.Size = New System.Drawing.Size(40, 16)
        Me.LblPgSel3Control.TabIndex = 45
        Me.LblPgSel3Control.Text = "PSL3"
        '
        'LblStopControl
        '
        Me.LblStopControl.BackColor = System.Drawing.SystemColors.Control
        Me.LblStopControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblStopControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblStopControl.Location = New System.Drawing.Point(42, 84)
        Me.LblStopControl.Name = "LblStopControl"
        Me.LblStopControl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblStopControl.Size = New System.Drawing.Size(50, 16)
        Me.LblStopControl.TabIndex = 44
        Me.LblStopControl.Text = "STOP"
        '
        'LblPgSel1Control
        '
        Me.LblPgSel1Control.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel1Control.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel1Control.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel1Control.Location = New System.Drawing.Point(216, 24)
        Me.LblPgSel1Control.Name = "LblPgSel1Control"
        Me.LblPgSel1Control.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel1Control.Size = New System.Drawing.Size(40, 16)
        Me.LblPgSel1Control.TabIndex = 43
        Me.LblPgSel1Control.Text = "PSL1"
        '
        'LblPgSel0C
        '
        Me.LblPgSel0C.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel0C.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel0C.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel0C.Location = New System.Drawing.Point(134, 24)
        Me.LblPgSel0C.Name = "LblPgSel0C"
        Me.LblPgSel0C.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel0C.Size = New System.Drawing.Size(40, 16)
        Me.LblPgSel0C.TabIndex = 42
        Me.LblPgSel0C.Text = "PSL0"
        '
        'LblPgSel2Control
        '
        Me.LblPgSel2Control.BackColor = System.Drawing.SystemColors.Control
        Me.LblPgSel2Control.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgSel2Control.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPgSel2Control.Location = New System.Drawing.Point(304, 24)
        Me.LblPgSel2Control.Name = "LblPgSel2Control"
        Me.LblPgSel2Control.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPgSel2Control.Size = New System.Drawing.Size(40, 16)
        Me.LblPgSel2Control.TabIndex = 41
        Me.LblPgSel2Control.Text = "PSL2"
        '
        'LblStartControl
        '
        Me.LblStartControl.BackColor = System.Drawing.SystemColors.Control
        Me.LblStartControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblStartControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblStartControl.Location = New System.Drawing.Point(42, 54)
        Me.LblStartControl.Name = "LblStartControl"
        Me.LblStartControl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblStartControl.Size = New System.Drawing.Size(50, 16)
        Me.LblStartControl.TabIndex = 40
        Me.LblStartControl.Text = "START"
        '
        'LblHomeControl
        '
        Me.LblHomeControl.BackColor = System.Drawing.SystemColors.Control
        Me.LblHomeControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblHomeControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblHomeControl.Location = New System.Drawing.Point(42, 24)
        Me.LblHomeControl.Name = "LblHomeControl"
        Me.LblHomeControl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblHomeControl.Size = New System.Drawing.Size(50, 16)
        Me.LblHomeControl.TabIndex = 39
        Me.LblHomeControl.Text = "HOME"
        '
        'GbxYAxis
        '
        Me.GbxYAxis.BackColor = System.Drawing.SystemColors.Control
        Me.GbxYAxis.Controls.Add(Me.GbxInputY)
        Me.GbxYAxis.Controls.Add(Me.GbxOutputY)
        Me.GbxYAxis.ForeColor = System.Drawing.Color.Blue
        Me.GbxYAxis.Location = New System.Drawing.Point(15, 177)
        Me.GbxYAxis.Name = "GbxYAxis"
        Me.GbxYAxis.Padding = New System.Windows.Forms.Padding(0)
        Me.GbxYAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GbxYAxis.Size = New System.Drawing.Size(694, 166)
        Me.GbxYAxis.TabIndex = 39
        Me.GbxYAxis.TabStop = False
        Me.GbxYAxis.Text = "Y-Axis"
        '
        'GbxInputY
        '
        Me.GbxInputY.BackColor = System.Drawing.SystemColors.Control
        Me.GbxInputY.Controls.Add(Me.LblEmgYGray)
        Me.GbxInputY.Controls.Add(Me.LblEmgYRed)
        Me.GbxInputY.Controls.Add(Me.LblLmtpYGray)
        Me.GbxInputY.Controls.Add(Me.LblLmtpYRed)
        Me.GbxInputY.Controls.Add(Me.LblLmtmYGray)
        Me.GbxInputY.Controls.Add(Me.LblLmtmYRed)
        Me.GbxInputY.Controls.Add(Me.LblEczYGray)
        Me.GbxInputY.Controls.Add(Me.LblEczYRed)
        Me.GbxInputY.Controls.Add(Me.LblEcaYGray)
        Me.GbxInputY.Controls.Add(Me.LblEcaYRed)
        Me.GbxInputY.Controls.Add(Me.LblEcbYGray)
        Me.GbxInputY.Controls.Add(Me.LblEcbYRed)
        Me.GbxInputY.Controls.Add(Me.LblIn1YGray)
        Me.GbxInputY.Controls.Add(Me.LblIn1YRed)
        Me.GbxInputY.Controls.Add(Me.LblIn0YGray)
        Me.GbxInputY.Controls.Add(Me.LblIn0YRed)
        Me.GbxInputY.Controls.Add(Me.LblZpYGray)
        Me.GbxInputY.Controls.Add(Me.LblZpYRed)
        Me.GbxInputY.Controls.Add(Me.LblHomeYGray)
        Me.GbxInputY.Controls.Add(Me.LblHomeYRed)
        Me.GbxInputY.Controls.Add(Me.LblZpY)
        Me.GbxInputY.Controls.Add(Me.LblHomeY)
        Me.GbxInputY.Controls.Add(Me.LblEczY)
        Me.GbxInputY.Controls.Add(Me.LblEcaY)
        Me.GbxInputY.Controls.Add(Me.LblEcbY)
        Me.GbxInputY.Controls.Add(Me.LblIn0Y)
        Me.GbxInputY.Controls.Add(Me.LblIn1Y)
        Me.GbxInputY.Controls.Add(Me.LblLmtpY)
        Me.GbxInputY.Controls.Add(Me.LblLmtmY)
        Me.GbxInputY.Controls.Add(Me.LblEmgY)
        Me.GbxInputY.ForeColor = System.Drawing.Color.Blue
        Me.GbxInputY.Location = New System.Drawing.Point(18, 15)
        Me.GbxInputY.Name = "GbxInputY"
        Me.GbxInputY.Padding = New System.Windows.Forms.Padding(0)
        Me.GbxInputY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GbxInputY.Size = New System.Drawing.Size(367, 139)
        Me.GbxInputY.TabIndex = 26
        Me.GbxInputY.TabStop = False
        Me.GbxInputY.Text = "Input"
        '
        'LblEmgYGray
        '
        Me.LblEmgYGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblEmgYGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEmgYGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEmgYGray.Image = CType(resources.GetObject("LblEmgYGray.Image"), System.Drawing.Image)
        Me.LblEmgYGray.Location = New System.Drawing.Point(252, 81)
        Me.LblEmgYGray.Name = "LblEmgYGray"
        Me.LblEmgYGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEmgYGray.Size = New System.Drawing.Size(20, 20)
        Me.LblEmgYGray.TabIndex = 126
        '
        'LblEmgYRed
        '
        Me.LblEmgYRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblEmgYRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEmgYRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEmgYRed.Image = My.Resources.Resources.ConditionRed
        Me.LblEmgYRed.Location = New System.Drawing.Point(252, 81)
        Me.LblEmgYRed.Name = "LblEmgYRed"
        Me.LblEmgYRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEmgYRed.Size = New System.Drawing.Size(20, 20)
        Me.LblEmgYRed.TabIndex = 125
        Me.LblEmgYRed.Visible = False
        '
        'LblLmtpYGray
        '
        Me.LblLmtpYGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblLmtpYGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblLmtpYGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblLmtpYGray.Image = CType(resources.GetObject("LblLmtpYGray.Image"), System.Drawing.Image)
        Me.LblLmtpYGray.Location = New System.Drawing.Point(252, 21)
        Me.LblLmtpYGray.Name = "LblLmtpYGray"
        Me.LblLmtpYGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblLmtpYGray.Size = New System.Drawing.Size(20, 20)
        Me.LblLmtpYGray.TabIndex = 124
        '
        'LblLmtpYRed
        '
        Me.LblLmtpYRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblLmtpYRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblLmtpYRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblLmtpYRed.Image = My.Resources.Resources.ConditionRed
        Me.LblLmtpYRed.Location = New System.Drawing.Point(252, 21)
        Me.LblLmtpYRed.Name = "LblLmtpYRed"
        Me.LblLmtpYRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblLmtpYRed.Size = New System.Drawing.Size(20, 20)
        Me.LblLmtpYRed.TabIndex = 123
        Me.LblLmtpYRed.Visible = False
        '
        'LblLmtmYGray
        '
        Me.LblLmtmYGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblLmtmYGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblLmtmYGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblLmtmYGray.Image = CType(resources.GetObject("LblLmtmYGray.Image"), System.Drawing.Image)
        Me.LblLmtmYGray.Location = New System.Drawing.Point(252, 51)
        Me.LblLmtmYGray.Name = "LblLmtmYGray"
        Me.LblLmtmYGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblLmtmYGray.Size = New System.Drawing.Size(20, 20)
        Me.LblLmtmYGray.TabIndex = 122
        '
        'LblLmtmYRed
        '
        Me.LblLmtmYRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblLmtmYRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblLmtmYRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblLmtmYRed.Image = My.Resources.Resources.ConditionRed
        Me.LblLmtmYRed.Location = New System.Drawing.Point(252, 51)
        Me.LblLmtmYRed.Name = "LblLmtmYRed"
        Me.LblLmtmYRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblLmtmYRed.Size = New System.Drawing.Size(20, 20)
        Me.LblLmtmYRed.TabIndex = 121
        Me.LblLmtmYRed.Visible = False
        '
        'LblEczYGray
        '
        Me.LblEczYGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblEczYGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEczYGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEczYGray.Image = CType(resources.GetObject("LblEczYGray.Image"), System.Drawing.Image)
        Me.LblEczYGray.Location = New System.Drawing.Point(135, 81)
        Me.LblEczYGray.Name = "LblEczYGray"
        Me.LblEczYGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEczYGray.Size = New System.Drawing.Size(20, 20)
        Me.LblEczYGray.TabIndex = 120
        '
        'LblEczYRed
        '
        Me.LblEczYRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblEczYRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEczYRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEczYRed.Image = My.Resources.Resources.ConditionRed
        Me.LblEczYRed.Location = New System.Drawing.Point(135, 81)
        Me.LblEczYRed.Name = "LblEczYRed"
        Me.LblEczYRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEczYRed.Size = New System.Drawing.Size(20, 20)
        Me.LblEczYRed.TabIndex = 119
        Me.LblEczYRed.Visible = False
        '
        'LblEcaYGray
        '
        Me.LblEcaYGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblEcaYGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEcaYGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEcaYGray.Image = CType(resources.GetObject("LblEcaYGray.Image"), System.Drawing.Image)
        Me.LblEcaYGray.Location = New System.Drawing.Point(135, 21)
        Me.LblEcaYGray.Name = "LblEcaYGray"
        Me.LblEcaYGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEcaYGray.Size = New System.Drawing.Size(20, 20)
        Me.LblEcaYGray.TabIndex = 118
        '
        'LblEcaYRed
        '
        Me.LblEcaYRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblEcaYRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEcaYRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEcaYRed.Image = My.Resources.Resources.ConditionRed
        Me.LblEcaYRed.Location = New System.Drawing.Point(135, 21)
        Me.LblEcaYRed.Name = "LblEcaYRed"
        Me.LblEcaYRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEcaYRed.Size = New System.Drawing.Size(20, 20)
        Me.LblEcaYRed.TabIndex = 117
        Me.LblEcaYRed.Visible = False
        '
        'LblEcbYGray
        '
        Me.LblEcbYGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblEcbYGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEcbYGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEcbYGray.Image = CType(resources.GetObject("LblEcbYGray.Image"), System.Drawing.Image)
        Me.LblEcbYGray.Location = New System.Drawing.Point(135, 51)
        Me.LblEcbYGray.Name = "LblEcbYGray"
        Me.LblEcbYGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEcbYGray.Size = New System.Drawing.Size(20, 20)
        Me.LblEcbYGray.TabIndex = 116
        '
        'LblEcbYRed
        '
        Me.LblEcbYRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblEcbYRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEcbYRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEcbYRed.Image = My.Resources.Resources.ConditionRed
        Me.LblEcbYRed.Location = New System.Drawing.Point(135, 51)
        Me.LblEcbYRed.Name = "LblEcbYRed"
        Me.LblEcbYRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEcbYRed.Size = New System.Drawing.Size(20, 20)
        Me.LblEcbYRed.TabIndex = 115
        Me.LblEcbYRed.Visible = False
        '
        'LblIn1YGray
        '
        Me.LblIn1YGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblIn1YGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblIn1YGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblIn1YGray.Image = CType(resources.GetObject("LblIn1YGray.Image"), System.Drawing.Image)
        Me.LblIn1YGray.Location = New System.Drawing.Point(18, 111)
        Me.LblIn1YGray.Name = "LblIn1YGray"
        Me.LblIn1YGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblIn1YGray.Size = New System.Drawing.Size(20, 20)
        Me.LblIn1YGray.TabIndex = 114
        '
        'LblIn1YRed
        '
        Me.LblIn1YRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblIn1YRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblIn1YRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblIn1YRed.Image = My.Resources.Resources.ConditionRed
        Me.LblIn1YRed.Location = New System.Drawing.Point(18, 111)
        Me.LblIn1YRed.Name = "LblIn1YRed"
        Me.LblIn1YRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblIn1YRed.Size = New System.Drawing.Size(20, 20)
        Me.LblIn1YRed.TabIndex = 113
        Me.LblIn1YRed.Visible = False
        '
        'LblIn0YGray
        '
        Me.LblIn0YGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblIn0YGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblIn0YGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblIn0YGray.Image = CType(resources.GetObject("LblIn0YGray.Image"), System.Drawing.Image)
        Me.LblIn0YGray.Location = New System.Drawing.Point(18, 81)
        Me.LblIn0YGray.Name = "LblIn0YGray"
        Me.LblIn0YGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblIn0YGray.Size = New System.Drawing.Size(20, 20)
        Me.LblIn0YGray.TabIndex = 112
        '
        'LblIn0YRed
        '
        Me.LblIn0YRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblIn0YRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblIn0YRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblIn0YRed.Image = My.Resources.Resources.ConditionRed
        Me.LblIn0YRed.Location = New System.Drawing.Point(18, 81)
        Me.LblIn0YRed.Name = "LblIn0YRed"
        Me.LblIn0YRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblIn0YRed.Size = New System.Drawing.Size(20, 20)
        Me.LblIn0YRed.TabIndex = 111
        Me.LblIn0YRed.Visible = False
        '
        'LblZpYGray
        '
        Me.LblZpYGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblZpYGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblZpYGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblZpYGray.Image = CType(resources.GetObject("LblZpYGray.Image"), System.Drawing.Image)
        Me.LblZpYGray.Location = New System.Drawing.Point(18, 21)
        Me.LblZpYGray.Name = "LblZpYGray"
        Me.LblZpYGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblZpYGray.Size = New System.Drawing.Size(20, 20)
        Me.LblZpYGray.TabIndex = 110
        '
        'LblZpYRed
        '
        Me.LblZpYRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblZpYRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblZpYRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblZpYRed.Image = My.Resources.Resources.ConditionRed
        Me.LblZpYRed.Location = New System.Drawing.Point(18, 21)
        Me.LblZpYRed.Name = "LblZpYRed"
        Me.LblZpYRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblZpYRed.Size = New System.Drawing.Size(20, 20)
        Me.LblZpYRed.TabIndex = 109
        Me.LblZpYRed.Visible = False
        '
        'LblHomeYGray
        '
        Me.LblHomeYGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblHomeYGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblHomeYGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblHomeYGray.Image = CType(resources.GetObject("LblHomeYGray.Image"), System.Drawing.Image)
        Me.LblHomeYGray.Location = New System.Drawing.Point(18, 51)
        Me.LblHomeYGray.Name = "LblHomeYGray"
        Me.LblHomeYGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblHomeYGray.Size = New System.Drawing.Size(20, 20)
        Me.LblHomeYGray.TabIndex = 108
        '
        'LblHomeYRed
        '
        Me.LblHomeYRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblHomeYRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblHomeYRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblHomeYRed.Image = My.Resources.Resources.ConditionRed
        Me.LblHomeYRed.Location = New System.Drawing.Point(18, 51)
        Me.LblHomeYRed.Name = "LblHomeYRed"
        Me.LblHomeYRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblHomeYRed.Size = New System.Drawing.Size(20, 20)
        Me.LblHomeYRed.TabIndex = 107
        Me.LblHomeYRed.Visible = False
        '
        'LblZpY
        '
        Me.LblZpY.BackColor = System.Drawing.SystemColors.Control
        Me.LblZpY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblZpY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblZpY.Location = New System.Drawing.Point(42, 24)
        Me.LblZpY.Name = "LblZpY"
        Me.LblZpY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblZpY.Size = New System.Drawing.Size(79, 16)
        Me.LblZpY.TabIndex = 36
        Me.LblZpY.Text = "ZP"
        '
        'LblHomeY
        '
        Me.LblHomeY.BackColor = System.Drawing.SystemColors.Control
        Me.LblHomeY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblHomeY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblHomeY.Location = New System.Drawing.Point(42, 54)
        Me.LblHomeY.Name = "LblHomeY"
        Me.LblHomeY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblHomeY.Size = New System.Drawing.Size(79, 16)
        Me.LblHomeY.TabIndex = 35
        Me.LblHomeY.Text = "HOME"
        '
        'LblEczY
        '
        Me.LblEczY.BackColor = System.Drawing.SystemColors.Control
        Me.LblEczY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEczY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEczY.Location = New System.Drawing.Point(159, 84)
        Me.LblEczY.Name = "LblEczY"
        Me.LblEczY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEczY.Size = New System.Drawing.Size(79, 16)
        Me.LblEczY.TabIndex = 34
        Me.LblEczY.Text = "ECZ"
        '
        'LblEcaY
        '
        Me.LblEcaY.BackColor = System.Drawing.SystemColors.Control
        Me.LblEcaY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEcaY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEcaY.Location = New System.Drawing.Point(159, 24)
        Me.LblEcaY.Name = "LblEcaY"
        Me.LblEcaY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEcaY.Size = New System.Drawing.Size(79, 16)
        Me.LblEcaY.TabIndex = 33
        Me.LblEcaY.Text = "ECA"
        '
        'LblEcbY
        '
        Me.LblEcbY.BackColor = System.Drawing.SystemColors.Control
        Me.LblEcbY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEcbY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEcbY.Location = New System.Drawing.Point(159, 54)
        Me.LblEcbY.Name = "LblEcbY"
        Me.LblEcbY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEcbY.Size = New System.Drawing.Size(79, 16)
        Me.LblEcbY.TabIndex = 32
        Me.LblEcbY.Text = "ECB"
        '
        'LblIn0Y
        '
        Me.LblIn0Y.BackColor = System.Drawing.SystemColors.Control
        Me.LblIn0Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblIn0Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblIn0Y.Location = New System.Drawing.Point(42, 84)
        Me.LblIn0Y.Name = "LblIn0Y"
        Me.LblIn0Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblIn0Y.Size = New System.Drawing.Size(79, 16)
        Me.LblIn0Y.TabIndex = 31
        Me.LblIn0Y.Text = "IN0"
        '
        'LblIn1Y
        '
        Me.LblIn1Y.BackColor = System.Drawing.SystemColors.Control
        Me.LblIn1Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblIn1Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblIn1Y.Location = New System.Drawing.Point(42, 114)
        Me.LblIn1Y.Name = "LblIn1Y"
        Me.LblIn1Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblIn1Y.Size = New System.Drawing.Size(79, 16)
        Me.LblIn1Y.TabIndex = 30
        Me.LblIn1Y.Text = "IN1"
        '
        'LblLmtpY
        '
        Me.LblLmtpY.BackColor = System.Drawing.SystemColors.Control
        Me.LblLmtpY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblLmtpY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblLmtpY.Location = New System.Drawing.Point(276, 24)
        Me.LblLmtpY.Name = "LblLmtpY"
        Me.LblLmtpY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblLmtpY.Size = New System.Drawing.Size(79, 16)
        Me.LblLmtpY.TabIndex = 29
        Me.LblLmtpY.Text = "LMT+"
        '
        'LblLmtmY
        '
        Me.LblLmtmY.BackColor = System.Drawing.SystemColors.Control
        Me.LblLmtmY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblLmtmY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblLmtmY.Location = New System.Drawing.Point(276, 54)
        Me.LblLmtmY.Name = "LblLmtmY"
        Me.LblLmtmY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblLmtmY.Size = New System.Drawing.Size(79, 16)
        Me.LblLmtmY.TabIndex = 28
        Me.LblLmtmY.Text = "LMT-"
        '
        'LblEmgY
        '
        Me.LblEmgY.BackColor = System.Drawing.SystemColors.Control
        Me.LblEmgY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEmgY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEmgY.Location = New System.Drawing.Point(276, 84)
        Me.LblEmgY.Name = "LblEmgY"
        Me.LblEmgY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEmgY.Size = New System.Drawing.Size(79, 16)
        Me.LblEmgY.TabIndex = 27
        Me.LblEmgY.Text = "EMG"
        '
        'GbxOutputY
        '
        Me.GbxOutputY.BackColor = System.Drawing.SystemColors.Control
        Me.GbxOutputY.Controls.Add(Me.LblOut1YGray)
        Me.GbxOutputY.Controls.Add(Me.LblOut1YRed)
        Me.GbxOutputY.Controls.Add(Me.LblOut0YGray)
        Me.GbxOutputY.Controls.Add(Me.LblOut0YRed)
        Me.GbxOutputY.Controls.Add(Me.BtnOut1Y)
        Me.GbxOutputY.Controls.Add(Me.BtnOut0Y)
        Me.GbxOutputY.ForeColor = System.Drawing.Color.Blue
        Me.GbxOutputY.Location = New System.Drawing.Point(396, 15)
        Me.GbxOutputY.Name = "GbxOutputY"
        Me.GbxOutputY.Padding = New System.Windows.Forms.Padding(0)
        Me.GbxOutputY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GbxOutputY.Size = New System.Drawing.Size(280, 139)
        Me.GbxOutputY.TabIndex = 21
        Me.GbxOutputY.TabStop = False
        Me.GbxOutputY.Text = "Output"
        '
        'LblOut1YGray
        '
        Me.LblOut1YGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblOut1YGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblOut1YGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblOut1YGray.Image = CType(resources.GetObject("LblOut1YGray.Image"), System.Drawing.Image)
        Me.LblOut1YGray.Location = New System.Drawing.Point(18, 54)
        Me.LblOut1YGray.Name = "LblOut1YGray"
        Me.LblOut1YGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblOut1YGray.Size = New System.Drawing.Size(20, 20)
        Me.LblOut1YGray.TabIndex = 112
        '
        'LblOut1YRed
        '
        Me.LblOut1YRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblOut1YRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblOut1YRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblOut1YRed.Image = My.Resources.Resources.ConditionRed
        Me.LblOut1YRed.Location = New System.Drawing.Point(18, 54)
        Me.LblOut1YRed.Name = "LblOut1YRed"
        Me.LblOut1YRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblOut1YRed.Size = New System.Drawing.Size(20, 20)
        Me.LblOut1YRed.TabIndex = 111
        Me.LblOut1YRed.Visible = False
        '
        'LblOut0YGray
        '
        Me.LblOut0YGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblOut0YGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblOut0YGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblOut0YGray.Image = CType(resources.GetObject("LblOut0YGray.Image"), System.Drawing.Image)
        Me.LblOut0YGray.Location = New System.Drawing.Point(18, 24)
        Me.LblOut0YGray.Name = "LblOut0YGray"
        Me.LblOut0YGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblOut0YGray.Size = New System.Drawing.Size(20, 20)
        Me.LblOut0YGray.TabIndex = 110
        '
        'LblOut0YRed
        '
        Me.LblOut0YRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblOut0YRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblOut0YRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblOut0YRed.Image = My.Resources.Resources.ConditionRed
        Me.LblOut0YRed.Location = New System.Drawing.Point(18, 24)
        Me.LblOut0YRed.Name = "LblOut0YRed"
        Me.LblOut0YRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblOut0YRed.Size = New System.Drawing.Size(20, 20)
        Me.LblOut0YRed.TabIndex = 109
        Me.LblOut0YRed.Visible = False
        '
        'BtnOut1Y
        '
        Me.BtnOut1Y.ColorMode = CType(0, Short)
        Me.BtnOut1Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnOut1Y.Location = New System.Drawing.Point(42, 51)
        Me.BtnOut1Y.Name = "BtnOut1Y"
        Me.BtnOut1Y.SelectColor = System.Drawing.Color.Empty
        Me.BtnOut1Y.Size = New System.Drawing.Size(79, 25)
        Me.BtnOut1Y.TabIndex = 73
        Me.BtnOut1Y.Text = "Out1"
        Me.BtnOut1Y.UseVisualStyleBackColor = True
        '
        'BtnOut0Y
        '
        Me.BtnOut0Y.ColorMode = CType(0, Short)
        Me.BtnOut0Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnOut0Y.Location = New System.Drawing.Point(42, 21)
        Me.BtnOut0Y.Name = "BtnOut0Y"
        Me.BtnOut0Y.SelectColor = System.Drawing.Color.Empty
        Me.BtnOut0Y.Size = New System.Drawing.Size(79, 25)
        Me.BtnOut0Y.TabIndex = 72
        Me.BtnOut0Y.Text = "Out0"
        Me.BtnOut0Y.UseVisualStyleBackColor = True
        '
        'GbxXAxis
        '
        Me.GbxXAxis.BackColor = System.Drawing.SystemColors.Control
        Me.GbxXAxis.Controls.Add(Me.GbxOutputX)
        Me.GbxXAxis.Controls.Add(Me.GbxInputX)
        Me.GbxXAxis.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GbxXAxis.ForeColor = System.Drawing.Color.Blue
        Me.GbxXAxis.Location = New System.Drawing.Point(15, 6)
        Me.GbxXAxis.Name = "GbxXAxis"
        Me.GbxXAxis.Padding = New System.Windows.Forms.Padding(0)
        Me.GbxXAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GbxXAxis.Size = New System.Drawing.Size(694, 166)
        Me.GbxXAxis.TabIndex = 38
        Me.GbxXAxis.TabStop = False
        Me.GbxXAxis.Text = "X-Axis"
        '
        'GbxOutputX
        '
        Me.GbxOutputX.BackColor = System.Drawing.SystemColors.Control
        Me.GbxOutputX.Controls.Add(Me.LblOut1XGray)
        Me.GbxOutputX.Controls.Add(Me.LblOut1XRed)
        Me.GbxOutputX.Controls.Add(Me.LblOut0XGray)
        Me.GbxOutputX.Controls.Add(Me.LblOut0XRed)
        Me.GbxOutputX.Controls.Add(Me.BtnOut1X)
        Me.GbxOutputX.Controls.Add(Me.BtnOut0X)
        Me.GbxOutputX.ForeColor = System.Drawing.Color.Blue
        Me.GbxOutputX.Location = New System.Drawing.Point(396, 15)
        Me.GbxOutputX.Name = "GbxOutputX"
        Me.GbxOutputX.Padding = New System.Windows.Forms.Padding(0)
        Me.GbxOutputX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GbxOutputX.Size = New System.Drawing.Size(280, 139)
        Me.GbxOutputX.TabIndex = 15
        Me.GbxOutputX.TabStop = False
        Me.GbxOutputX.Text = "Output"
        '
        'LblOut1XGray
        '
        Me.LblOut1XGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblOut1XGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblOut1XGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblOut1XGray.Image = CType(resources.GetObject("LblOut1XGray.Image"), System.Drawing.Image)
        Me.LblOut1XGray.Location = New System.Drawing.Point(18, 54)
        Me.LblOut1XGray.Name = "LblOut1XGray"
        Me.LblOut1XGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblOut1XGray.Size = New System.Drawing.Size(20, 20)
        Me.LblOut1XGray.TabIndex = 108
        '
        'LblOut1XRed
        '
        Me.LblOut1XRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblOut1XRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblOut1XRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblOut1XRed.Image = My.Resources.Resources.ConditionRed
        Me.LblOut1XRed.Location = New System.Drawing.Point(18, 54)
        Me.LblOut1XRed.Name = "LblOut1XRed"
        Me.LblOut1XRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblOut1XRed.Size = New System.Drawing.Size(20, 20)
        Me.LblOut1XRed.TabIndex = 107
        Me.LblOut1XRed.Visible = False
        '
        'LblOut0XGray
        '
        Me.LblOut0XGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblOut0XGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblOut0XGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblOut0XGray.Image = CType(resources.GetObject("LblOut0XGray.Image"), System.Drawing.Image)
        Me.LblOut0XGray.Location = New System.Drawing.Point(18, 24)
        Me.LblOut0XGray.Name = "LblOut0XGray"
        Me.LblOut0XGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblOut0XGray.Size = New System.Drawing.Size(20, 20)
        Me.LblOut0XGray.TabIndex = 106
        '
        'LblOut0XRed
        '
        Me.LblOut0XRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblOut0XRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblOut0XRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblOut0XRed.Image = My.Resources.Resources.ConditionRed
        Me.LblOut0XRed.Location = New System.Drawing.Point(18, 24)
        Me.LblOut0XRed.Name = "LblOut0XRed"
        Me.LblOut0XRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblOut0XRed.Size = New System.Drawing.Size(20, 20)
        Me.LblOut0XRed.TabIndex = 105
        Me.LblOut0XRed.Visible = False
        '
        'BtnOut1X
        '
        Me.BtnOut1X.ColorMode = CType(0, Short)
        Me.BtnOut1X.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnOut1X.Location = New System.Drawing.Point(42, 51)
        Me.BtnOut1X.Name = "BtnOut1X"
        Me.BtnOut1X.SelectColor = System.Drawing.Color.Empty
        Me.BtnOut1X.Size = New System.Drawing.Size(79, 25)
        Me.BtnOut1X.TabIndex = 69
        Me.BtnOut1X.Text = "Out1"
        Me.BtnOut1X.UseVisualStyleBackColor = True
        '
        'BtnOut0X
        '
        Me.BtnOut0X.ColorMode = CType(0, Short)
        Me.BtnOut0X.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnOut0X.Location = New System.Drawing.Point(42, 21)
        Me.BtnOut0X.Name = "BtnOut0X"
        Me.BtnOut0X.SelectColor = System.Drawing.Color.Empty
        Me.BtnOut0X.Size = New System.Drawing.Size(79, 25)
        Me.BtnOut0X.TabIndex = 68
        Me.BtnOut0X.Text = "Out0"
        Me.BtnOut0X.UseVisualStyleBackColor = True
        '
        'GbxInputX
        '
        Me.GbxInputX.BackColor = System.Drawing.SystemColors.Control
        Me.GbxInputX.Controls.Add(Me.LblEmgXGray)
        Me.GbxInputX.Controls.Add(Me.LblEmgXRed)
        Me.GbxInputX.Controls.Add(Me.LblLmtpXGray)
        Me.GbxInputX.Controls.Add(Me.LblLmtpXRed)
        Me.GbxInputX.Controls.Add(Me.LblLmtmXGray)
        Me.GbxInputX.Controls.Add(Me.LblLmtmXRed)
        Me.GbxInputX.Controls.Add(Me.LblEczXGray)
        Me.GbxInputX.Controls.Add(Me.LblEczXRed)
        Me.GbxInputX.Controls.Add(Me.LblEcaXGray)
        Me.GbxInputX.Controls.Add(Me.LblEcaXRed)
        Me.GbxInputX.Controls.Add(Me.LblEcbXGray)
        Me.GbxInputX.Controls.Add(Me.LblEcbXRed)
        Me.GbxInputX.Controls.Add(Me.LblIn1XGray)
        Me.GbxInputX.Controls.Add(Me.LblIn1XRed)
        Me.GbxInputX.Controls.Add(Me.LblIn0XGray)
        Me.GbxInputX.Controls.Add(Me.LblIn0XRed)
        Me.GbxInputX.Controls.Add(Me.LblZpXGray)
        Me.GbxInputX.Controls.Add(Me.LblZpXRed)
        Me.GbxInputX.Controls.Add(Me.LblHomeXGray)
        Me.GbxInputX.Controls.Add(Me.LblHomeXRed)
        Me.GbxInputX.Controls.Add(Me.LblEmgX)
        Me.GbxInputX.Controls.Add(Me.LblLmtmX)
        Me.GbxInputX.Controls.Add(Me.LblLmtpX)
        Me.GbxInputX.Controls.Add(Me.LblIn1X)
        Me.GbxInputX.Controls.Add(Me.LblIn0X)
        Me.GbxInputX.Controls.Add(Me.LblEcbX)
        Me.GbxInputX.Controls.Add(Me.LblEcaX)
        Me.GbxInputX.Controls.Add(Me.LblEczX)
        Me.GbxInputX.Controls.Add(Me.LblHomeX)
        Me.GbxInputX.Controls.Add(Me.LblZpX)
        Me.GbxInputX.ForeColor = System.Drawing.Color.Blue
        Me.GbxInputX.Location = New System.Drawing.Point(18, 15)
        Me.GbxInputX.Name = "GbxInputX"
        Me.GbxInputX.Padding = New System.Windows.Forms.Padding(0)
        Me.GbxInputX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GbxInputX.Size = New System.Drawing.Size(367, 139)
        Me.GbxInputX.TabIndex = 4
        Me.GbxInputX.TabStop = False
        Me.GbxInputX.Text = "Input"
        '
        'LblEmgXGray
        '
        Me.LblEmgXGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblEmgXGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEmgXGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEmgXGray.Image = CType(resources.GetObject("LblEmgXGray.Image"), System.Drawing.Image)
        Me.LblEmgXGray.Location = New System.Drawing.Point(252, 81)
        Me.LblEmgXGray.Name = "LblEmgXGray"
        Me.LblEmgXGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEmgXGray.Size = New System.Drawing.Size(20, 20)
        Me.LblEmgXGray.TabIndex = 106
        '
        'LblEmgXRed
        '
        Me.LblEmgXRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblEmgXRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEmgXRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEmgXRed.Image = My.Resources.Resources.ConditionRed
        Me.LblEmgXRed.Location = New System.Drawing.Point(252, 81)
        Me.LblEmgXRed.Name = "LblEmgXRed"
        Me.LblEmgXRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEmgXRed.Size = New System.Drawing.Size(20, 20)
        Me.LblEmgXRed.TabIndex = 105
        Me.LblEmgXRed.Visible = False
        '
        'LblLmtpXGray
        '
        Me.LblLmtpXGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblLmtpXGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblLmtpXGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblLmtpXGray.Image = CType(resources.GetObject("LblLmtpXGray.Image"), System.Drawing.Image)
        Me.LblLmtpXGray.Location = New System.Drawing.Point(252, 21)
        Me.LblLmtpXGray.Name = "LblLmtpXGray"
        Me.LblLmtpXGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblLmtpXGray.Size = New System.Drawing.Size(20, 20)
        Me.LblLmtpXGray.TabIndex = 104
        '
        'LblLmtpXRed
        '
        Me.LblLmtpXRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblLmtpXRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblLmtpXRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblLmtpXRed.Image = My.Resources.Resources.ConditionRed
        Me.LblLmtpXRed.Location = New System.Drawing.Point(252, 21)
        Me.LblLmtpXRed.Name = "LblLmtpXRed"
        Me.LblLmtpXRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblLmtpXRed.Size = New System.Drawing.Size(20, 20)
        Me.LblLmtpXRed.TabIndex = 103
        Me.LblLmtpXRed.Visible = False
        '
        'LblLmtmXGray
        '
        Me.LblLmtmXGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblLmtmXGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblLmtmXGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblLmtmXGray.Image = CType(resources.GetObject("LblLmtmXGray.Image"), System.Drawing.Image)
        Me.LblLmtmXGray.Location = New System.Drawing.Point(252, 51)
        Me.LblLmtmXGray.Name = "LblLmtmXGray"
        Me.LblLmtmXGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblLmtmXGray.Size = New System.Drawing.Size(20, 20)
        Me.LblLmtmXGray.TabIndex = 102
        '
        'LblLmtmXRed
        '
        Me.LblLmtmXRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblLmtmXRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblLmtmXRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblLmtmXRed.Image = My.Resources.Resources.ConditionRed
        Me.LblLmtmXRed.Location = New System.Drawing.Point(252, 51)
        Me.LblLmtmXRed.Name = "LblLmtmXRed"
        Me.LblLmtmXRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblLmtmXRed.Size = New System.Drawing.Size(20, 20)
        Me.LblLmtmXRed.TabIndex = 101
        Me.LblLmtmXRed.Visible = False
        '
        'LblEczXGray
        '
        Me.LblEczXGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblEczXGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEczXGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEczXGray.Image = CType(resources.GetObject("LblEczXGray.Image"), System.Drawing.Image)
        Me.LblEczXGray.Location = New System.Drawing.Point(135, 81)
        Me.LblEczXGray.Name = "LblEczXGray"
        Me.LblEczXGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEczXGray.Size = New System.Drawing.Size(20, 20)
        Me.LblEczXGray.TabIndex = 100
        '
        'LblEczXRed
        '
        Me.LblEczXRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblEczXRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEczXRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEczXRed.Image = My.Resources.Resources.ConditionRed
        Me.LblEczXRed.Location = New System.Drawing.Point(135, 81)
        Me.LblEczXRed.Name = "LblEczXRed"
        Me.LblEczXRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEczXRed.Size = New System.Drawing.Size(20, 20)
        Me.LblEczXRed.TabIndex = 99
        Me.LblEczXRed.Visible = False
        '
        'LblEcaXGray
        '
        Me.LblEcaXGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblEcaXGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEcaXGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEcaXGray.Image = CType(resources.GetObject("LblEcaXGray.Image"), System.Drawing.Image)
        Me.LblEcaXGray.Location = New System.Drawing.Point(135, 21)
        Me.LblEcaXGray.Name = "LblEcaXGray"
        Me.LblEcaXGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEcaXGray.Size = New System.Drawing.Size(20, 20)
        Me.LblEcaXGray.TabIndex = 98
        '
        'LblEcaXRed
        '
        Me.LblEcaXRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblEcaXRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEcaXRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEcaXRed.Image = My.Resources.Resources.ConditionRed
        Me.LblEcaXRed.Location = New System.Drawing.Point(135, 21)
        Me.LblEcaXRed.Name = "LblEcaXRed"
        Me.LblEcaXRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEcaXRed.Size = New System.Drawing.Size(20, 20)
        Me.LblEcaXRed.TabIndex = 97
        Me.LblEcaXRed.Visible = False
        '
        'LblEcbXGray
        '
        Me.LblEcbXGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblEcbXGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEcbXGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEcbXGray.Image = CType(resources.GetObject("LblEcbXGray.Image"), System.Drawing.Image)
        Me.LblEcbXGray.Location = New System.Drawing.Point(135, 51)
        Me.LblEcbXGray.Name = "LblEcbXGray"
        Me.LblEcbXGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEcbXGray.Size = New System.Drawing.Size(20, 20)
        Me.LblEcbXGray.TabIndex = 96
        '
        'LblEcbXRed
        '
        Me.LblEcbXRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblEcbXRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEcbXRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEcbXRed.Image = My.Resources.Resources.ConditionRed
        Me.LblEcbXRed.Location = New System.Drawing.Point(135, 51)
        Me.LblEcbXRed.Name = "LblEcbXRed"
        Me.LblEcbXRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEcbXRed.Size = New System.Drawing.Size(20, 20)
        Me.LblEcbXRed.TabIndex = 95
        Me.LblEcbXRed.Visible = False
        '
        'LblIn1XGray
        '
        Me.LblIn1XGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblIn1XGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblIn1XGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblIn1XGray.Image = CType(resources.GetObject("LblIn1XGray.Image"), System.Drawing.Image)
        Me.LblIn1XGray.Location = New System.Drawing.Point(18, 111)
        Me.LblIn1XGray.Name = "LblIn1XGray"
        Me.LblIn1XGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblIn1XGray.Size = New System.Drawing.Size(20, 20)
        Me.LblIn1XGray.TabIndex = 94
        '
        'LblIn1XRed
        '
        Me.LblIn1XRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblIn1XRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblIn1XRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblIn1XRed.Image = My.Resources.Resources.ConditionRed
        Me.LblIn1XRed.Location = New System.Drawing.Point(18, 111)
        Me.LblIn1XRed.Name = "LblIn1XRed"
        Me.LblIn1XRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblIn1XRed.Size = New System.Drawing.Size(20, 20)
        Me.LblIn1XRed.TabIndex = 93
        Me.LblIn1XRed.Visible = False
        '
        'LblIn0XGray
        '
        Me.LblIn0XGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblIn0XGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblIn0XGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblIn0XGray.Image = CType(resources.GetObject("LblIn0XGray.Image"), System.Drawing.Image)
        Me.LblIn0XGray.Location = New System.Drawing.Point(18, 81)
        Me.LblIn0XGray.Name = "LblIn0XGray"
        Me.LblIn0XGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblIn0XGray.Size = New System.Drawing.Size(20, 20)
        Me.LblIn0XGray.TabIndex = 92
        '
        'LblIn0XRed
        '
        Me.LblIn0XRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblIn0XRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblIn0XRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblIn0XRed.Image = My.Resources.Resources.ConditionRed
        Me.LblIn0XRed.Location = New System.Drawing.Point(18, 81)
        Me.LblIn0XRed.Name = "LblIn0XRed"
        Me.LblIn0XRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblIn0XRed.Size = New System.Drawing.Size(20, 20)
        Me.LblIn0XRed.TabIndex = 91
        Me.LblIn0XRed.Visible = False
        '
        'LblZpXGray
        '
        Me.LblZpXGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblZpXGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblZpXGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblZpXGray.Image = CType(resources.GetObject("LblZpXGray.Image"), System.Drawing.Image)
        Me.LblZpXGray.Location = New System.Drawing.Point(18, 21)
        Me.LblZpXGray.Name = "LblZpXGray"
        Me.LblZpXGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblZpXGray.Size = New System.Drawing.Size(20, 20)
        Me.LblZpXGray.TabIndex = 90
        '
        'LblZpXRed
        '
        Me.LblZpXRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblZpXRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblZpXRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblZpXRed.Image = My.Resources.Resources.ConditionRed
        Me.LblZpXRed.Location = New System.Drawing.Point(18, 21)
        Me.LblZpXRed.Name = "LblZpXRed"
        Me.LblZpXRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblZpXRed.Size = New System.Drawing.Size(20, 20)
        Me.LblZpXRed.TabIndex = 89
        Me.LblZpXRed.Visible = False
        '
        'LblHomeXGray
        '
        Me.LblHomeXGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblHomeXGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblHomeXGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblHomeXGray.Image = CType(resources.GetObject("LblHomeXGray.Image"), System.Drawing.Image)
        Me.LblHomeXGray.Location = New System.Drawing.Point(18, 51)
        Me.LblHomeXGray.Name = "LblHomeXGray"
        Me.LblHomeXGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblHomeXGray.Size = New System.Drawing.Size(20, 20)
        Me.LblHomeXGray.TabIndex = 88
        '
        'LblHomeXRed
        '
        Me.LblHomeXRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblHomeXRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblHomeXRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblHomeXRed.Image = My.Resources.Resources.ConditionRed
        Me.LblHomeXRed.Location = New System.Drawing.Point(18, 51)
        Me.LblHomeXRed.Name = "LblHomeXRed"
        Me.LblHomeXRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblHomeXRed.Size = New System.Drawing.Size(20, 20)
        Me.LblHomeXRed.TabIndex = 87
        Me.LblHomeXRed.Visible = False
        '
        'LblEmgX
        '
        Me.LblEmgX.BackColor = System.Drawing.SystemColors.Control
        Me.LblEmgX.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEmgX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEmgX.Location = New System.Drawing.Point(276, 84)
        Me.LblEmgX.Name = "LblEmgX"
        Me.LblEmgX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEmgX.Size = New System.Drawing.Size(79, 16)
        Me.LblEmgX.TabIndex = 14
        Me.LblEmgX.Text = "EMG"
        '
        'LblLmtmX
        '
        Me.LblLmtmX.BackColor = System.Drawing.SystemColors.Control
        Me.LblLmtmX.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblLmtmX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblLmtmX.Location = New System.Drawing.Point(276, 54)
        Me.LblLmtmX.Name = "LblLmtmX"
        Me.LblLmtmX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblLmtmX.Size = New System.Drawing.Size(79, 16)
        Me.LblLmtmX.TabIndex = 13
        Me.LblLmtmX.Text = "LMT-"
        '
        'LblLmtpX
        '
        Me.LblLmtpX.BackColor = System.Drawing.SystemColors.Control
        Me.LblLmtpX.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblLmtpX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblLmtpX.Location = New System.Drawing.Point(276, 24)
        Me.LblLmtpX.Name = "LblLmtpX"
        Me.LblLmtpX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblLmtpX.Size = New System.Drawing.Size(79, 16)
        Me.LblLmtpX.TabIndex = 12
        Me.LblLmtpX.Text = "LMT+"
        '
        'LblIn1X
        '
        Me.LblIn1X.BackColor = System.Drawing.SystemColors.Control
        Me.LblIn1X.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblIn1X.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblIn1X.Location = New System.Drawing.Point(42, 114)
        Me.LblIn1X.Name = "LblIn1X"
        Me.LblIn1X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblIn1X.Size = New System.Drawing.Size(79, 16)
        Me.LblIn1X.TabIndex = 11
        Me.LblIn1X.Text = "IN1"
        '
        'LblIn0X
        '
        Me.LblIn0X.BackColor = System.Drawing.SystemColors.Control
        Me.LblIn0X.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblIn0X.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblIn0X.Location = New System.Drawing.Point(42, 84)
        Me.LblIn0X.Name = "LblIn0X"
        Me.LblIn0X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblIn0X.Size = New System.Drawing.Size(79, 16)
        Me.LblIn0X.TabIndex = 10
        Me.LblIn0X.Text = "IN0"
        '
        'LblEcbX
        '
        Me.LblEcbX.BackColor = System.Drawing.SystemColors.Control
        Me.LblEcbX.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEcbX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEcbX.Location = New System.Drawing.Point(159, 54)
        Me.LblEcbX.Name = "LblEcbX"
        Me.LblEcbX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEcbX.Size = New System.Drawing.Size(79, 16)
        Me.LblEcbX.TabIndex = 9
        Me.LblEcbX.Text = "ECB"
        '
        'LblEcaX
        '
        Me.LblEcaX.BackColor = System.Drawing.SystemColors.Control
        Me.LblEcaX.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEcaX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEcaX.Location = New System.Drawing.Point(159, 24)
        Me.LblEcaX.Name = "LblEcaX"
        Me.LblEcaX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEcaX.Size = New System.Drawing.Size(79, 16)
        Me.LblEcaX.TabIndex = 8
        Me.LblEcaX.Text = "ECA"
        '
        'LblEczX
        '
        Me.LblEczX.BackColor = System.Drawing.SystemColors.Control
        Me.LblEczX.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblEczX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblEczX.Location = New System.Drawing.Point(159, 84)
        Me.LblEczX.Name = "LblEczX"
        Me.LblEczX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblEczX.Size = New System.Drawing.Size(79, 16)
        Me.LblEczX.TabIndex = 7
        Me.LblEczX.Text = "ECZ"
        '
        'LblHomeX
        '
        Me.LblHomeX.BackColor = System.Drawing.SystemColors.Control
        Me.LblHomeX.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblHomeX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblHomeX.Location = New System.Drawing.Point(42, 54)
        Me.LblHomeX.Name = "LblHomeX"
        Me.LblHomeX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblHomeX.Size = New System.Drawing.Size(79, 16)
        Me.LblHomeX.TabIndex = 6
        Me.LblHomeX.Text = "HOME"
        '
        'LblZpX
        '
        Me.LblZpX.BackColor = System.Drawing.SystemColors.Control
        Me.LblZpX.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblZpX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblZpX.Location = New System.Drawing.Point(42, 24)
        Me.LblZpX.Name = "LblZpX"
        Me.LblZpX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblZpX.Size = New System.Drawing.Size(79, 16)
        Me.LblZpX.TabIndex = 5
        Me.LblZpX.Text = "ZP"
        '
        'GbxLed
        '
        Me.GbxLed.BackColor = System.Drawing.SystemColors.Control
        Me.GbxLed.Controls.Add(Me.BtnYDriveErrorLed)
        Me.GbxLed.Controls.Add(Me.LblPowerLedGray)
        Me.GbxLed.Controls.Add(Me.BtnXDriveErrorLed)
        Me.GbxLed.Controls.Add(Me.LblPowerLedRed)
        Me.GbxLed.Controls.Add(Me.BtnPowerLed)
        Me.GbxLed.Controls.Add(Me.LblYDriveErrorLedGray)
        Me.GbxLed.Controls.Add(Me.LblXDriveErrorLedGray)
        Me.GbxLed.Controls.Add(Me.LblYDriveErrorLedRed)
        Me.GbxLed.Controls.Add(Me.LblXDriveErrorLedRed)
        Me.GbxLed.ForeColor = System.Drawing.Color.Blue
        Me.GbxLed.Location = New System.Drawing.Point(15, 519)
        Me.GbxLed.Name = "GbxLed"
        Me.GbxLed.Padding = New System.Windows.Forms.Padding(0)
        Me.GbxLed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GbxLed.Size = New System.Drawing.Size(694, 85)
        Me.GbxLed.TabIndex = 58
        Me.GbxLed.TabStop = False
        Me.GbxLed.Text = "LED"
        '
        'BtnYDriveErrorLed
        '
        Me.BtnYDriveErrorLed.ColorMode = CType(0, Short)
        Me.BtnYDriveErrorLed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnYDriveErrorLed.Location = New System.Drawing.Point(326, 33)
        Me.BtnYDriveErrorLed.Name = "BtnYDriveErrorLed"
        Me.BtnYDriveErrorLed.SelectColor = System.Drawing.Color.Empty
        Me.BtnYDriveErrorLed.Size = New System.Drawing.Size(92, 25)
        Me.BtnYDriveErrorLed.TabIndex = 80
        Me.BtnYDriveErrorLed.Text = "Y Drive/Error"
        Me.BtnYDriveErrorLed.UseVisualStyleBackColor = True
        '
        'LblPowerLedGray
        '
        Me.LblPowerLedGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblPowerLedGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPowerLedGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPowerLedGray.Image = My.Resources.Resources.ConditionGray
        Me.LblPowerLedGray.Location = New System.Drawing.Point(33, 35)
        Me.LblPowerLedGray.Name = "LblPowerLedGray"
        Me.LblPowerLedGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPowerLedGray.Size = New System.Drawing.Size(20, 20)
        Me.LblPowerLedGray.TabIndex = 114
        '
        'BtnXDriveErrorLed
        '
        Me.BtnXDriveErrorLed.ColorMode = CType(0, Short)
        Me.BtnXDriveErrorLed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnXDriveErrorLed.Location = New System.Drawing.Point(192, 33)
        Me.BtnXDriveErrorLed.Name = "BtnXDriveErrorLed"
        Me.BtnXDriveErrorLed.SelectColor = System.Drawing.Color.Empty
        Me.BtnXDriveErrorLed.Size = New System.Drawing.Size(92, 25)
        Me.BtnXDriveErrorLed.TabIndex = 79
        Me.BtnXDriveErrorLed.Text = "X Drive/Error"
        Me.BtnXDriveErrorLed.UseVisualStyleBackColor = True
        '
        'LblPowerLedRed
        '
        Me.LblPowerLedRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblPowerLedRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPowerLedRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPowerLedRed.Image = My.Resources.Resources.ConditionRed
        Me.LblPowerLedRed.Location = New System.Drawing.Point(33, 35)
        Me.LblPowerLedRed.Name = "LblPowerLedRed"
        Me.LblPowerLedRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPowerLedRed.Size = New System.Drawing.Size(20, 20)
        Me.LblPowerLedRed.TabIndex = 113
        Me.LblPowerLedRed.Visible = False
        '
        'BtnPowerLed
        '
        Me.BtnPowerLed.ColorMode = CType(0, Short)
        Me.BtnPowerLed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnPowerLed.Location = New System.Drawing.Point(58, 33)
        Me.BtnPowerLed.Name = "BtnPowerLed"
        Me.BtnPowerLed.SelectColor = System.Drawing.Color.Empty
        Me.BtnPowerLed.Size = New System.Drawing.Size(92, 25)
        Me.BtnPowerLed.TabIndex = 78
        Me.BtnPowerLed.Text = "Power"
        Me.BtnPowerLed.UseVisualStyleBackColor = True
        '
        'LblYDriveErrorLedGray
        '
        Me.LblYDriveErrorLedGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblYDriveErrorLedGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYDriveErrorLedGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblYDriveErrorLedGray.Image = My.Resources.Resources.ConditionGray
        Me.LblYDriveErrorLedGray.Location = New System.Drawing.Point(301, 35)
        Me.LblYDriveErrorLedGray.Name = "LblYDriveErrorLedGray"
        Me.LblYDriveErrorLedGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYDriveErrorLedGray.Size = New System.Drawing.Size(20, 20)
        Me.LblYDriveErrorLedGray.TabIndex = 118
        '
        'LblXDriveErrorLedGray
        '
        Me.LblXDriveErrorLedGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblXDriveErrorLedGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXDriveErrorLedGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXDriveErrorLedGray.Image = My.Resources.Resources.ConditionGray
        Me.LblXDriveErrorLedGray.Location = New System.Drawing.Point(167, 35)
        Me.LblXDriveErrorLedGray.Name = "LblXDriveErrorLedGray"
        Me.LblXDriveErrorLedGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXDriveErrorLedGray.Size = New System.Drawing.Size(20, 20)
        Me.LblXDriveErrorLedGray.TabIndex = 116
        '
        'LblYDriveErrorLedRed
        '
        Me.LblYDriveErrorLedRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblYDriveErrorLedRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYDriveErrorLedRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblYDriveErrorLedRed.Image = My.Resources.Resources.ConditionRed
        Me.LblYDriveErrorLedRed.Location = New System.Drawing.Point(301, 35)
        Me.LblYDriveErrorLedRed.Name = "LblYDriveErrorLedRed"
        Me.LblYDriveErrorLedRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYDriveErrorLedRed.Size = New System.Drawing.Size(20, 20)
        Me.LblYDriveErrorLedRed.TabIndex = 117
        Me.LblYDriveErrorLedRed.Visible = False
        '
        'LblXDriveErrorLedRed
        '
        Me.LblXDriveErrorLedRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblXDriveErrorLedRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXDriveErrorLedRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXDriveErrorLedRed.Image = My.Resources.Resources.ConditionRed
        Me.LblXDriveErrorLedRed.Location = New System.Drawing.Point(167, 35)
        Me.LblXDriveErrorLedRed.Name = "LblXDriveErrorLedRed"
        Me.LblXDriveErrorLedRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXDriveErrorLedRed.Size = New System.Drawing.Size(20, 20)
        Me.LblXDriveErrorLedRed.TabIndex = 115
        Me.LblXDriveErrorLedRed.Visible = False
        '
        'GbxCondition
        '
        Me.GbxCondition.BackColor = System.Drawing.SystemColors.Control
        Me.GbxCondition.Controls.Add(Me.LblUnitName)
        Me.GbxCondition.Controls.Add(Me.LblUnitTitle)
        Me.GbxCondition.Controls.Add(Me.PicConditionOff)
        Me.GbxCondition.Controls.Add(Me.LabelCondition)
        Me.GbxCondition.Controls.Add(Me.PicConditionOn)
        Me.GbxCondition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GbxCondition.Location = New System.Drawing.Point(15, 609)
        Me.GbxCondition.Name = "GbxCondition"
        Me.GbxCondition.Padding = New System.Windows.Forms.Padding(0)
        Me.GbxCondition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GbxCondition.Size = New System.Drawing.Size(501, 40)
        Me.GbxCondition.TabIndex = 57
        Me.GbxCondition.TabStop = False
        '
        'LblUnitName
        '
        Me.LblUnitName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblUnitName.Location = New System.Drawing.Point(181, 16)
        Me.LblUnitName.Name = "LblUnitName"
        Me.LblUnitName.Size = New System.Drawing.Size(301, 16)
        Me.LblUnitName.TabIndex = 6
        '
        'LblUnitTitle
        '
        Me.LblUnitTitle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUnitTitle.Location = New System.Drawing.Point(148, 17)
        Me.LblUnitTitle.Name = "LblUnitTitle"
        Me.LblUnitTitle.Size = New System.Drawing.Size(41, 12)
        Me.LblUnitTitle.TabIndex = 4
        Me.LblUnitTitle.Text = "Unit"
        Me.LblUnitTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicConditionOff
        '
        Me.PicConditionOff.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicConditionOff.Location = New System.Drawing.Point(107, 14)
        Me.PicConditionOff.Name = "PicConditionOff"
        Me.PicConditionOff.Size = New System.Drawing.Size(20, 20)
        Me.PicConditionOff.TabIndex = 0
        Me.PicConditionOff.TabStop = False
        '
        'LabelCondition
        '
        Me.LabelCondition.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCondition.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelCondition.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCondition.ForeColor = System.Drawing.Color.SteelBlue
        Me.LabelCondition.Location = New System.Drawing.Point(12, 14)
        Me.LabelCondition.Name = "LabelCondition"
        Me.LabelCondition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCondition.Size = New System.Drawing.Size(70, 17)
        Me.LabelCondition.TabIndex = 2
        Me.LabelCondition.Text = "Condition"
        Me.LabelCondition.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicConditionOn
        '
        Me.PicConditionOn.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicConditionOn.Location = New System.Drawing.Point(83, 14)
        Me.PicConditionOn.Name = "PicConditionOn"
        Me.PicConditionOn.Size = New System.Drawing.Size(20, 20)
        Me.PicConditionOn.TabIndex = 3
        Me.PicConditionOn.TabStop = False
        '
        'BtnOk
        '
        Me.BtnOk.ColorMode = CType(0, Short)
        Me.BtnOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnOk.Location = New System.Drawing.Point(609, 616)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.SelectColor = System.Drawing.Color.Empty
        Me.BtnOk.Size = New System.Drawing.Size(100, 31)
        Me.BtnOk.TabIndex = 81
        Me.BtnOk.Text = "Close"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'GcZoom1
        '
        Me.GcZoom1.AllowMouseWheelZoom = True
        Me.GcZoom1.InnerPanelLayoutMode = GrapeCity.Win.MultiTouch.InnerPanelLayoutMode.Auto
        Me.GcZoom1.KeepAspectRatio = True
        Me.GcZoom1.ScrollIndicatorMode = GrapeCity.Win.MultiTouch.ScrollIndicatorMode.Default
        Me.GcZoom1.Target = Me
        Me.GcZoom1.ZoomPreviewMode = GrapeCity.Win.MultiTouch.ZoomPreviewMode.[Default]
        '
        'FrmIoSignalStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(725, 662)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.GbxLed)
        Me.Controls.Add(Me.GbxCondition)
        Me.Controls.Add(Me.GbxControl)
        Me.Controls.Add(Me.GbxYAxis)
        Me.Controls.Add(Me.GbxXAxis)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmIoSignalStatus"
        Me.Text = "Input/Output"
        Me.GbxControl.ResumeLayout(False)
        Me.GbxOutputP.ResumeLayout(False)
        Me.GbxInputP.ResumeLayout(False)
        Me.GbxYAxis.ResumeLayout(False)
        Me.GbxInputY.ResumeLayout(False)
        Me.GbxOutputY.ResumeLayout(False)
        Me.GbxXAxis.ResumeLayout(False)
        Me.GbxOutputX.ResumeLayout(False)
        Me.GbxInputX.ResumeLayout(False)
        Me.GbxLed.ResumeLayout(False)
        Me.GbxCondition.ResumeLayout(False)
        CType(Me.PicConditionOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicConditionOn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
