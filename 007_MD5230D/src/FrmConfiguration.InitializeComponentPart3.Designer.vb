Partial Class FrmConfiguration
	Inherits System.Windows.Forms.Form

    'メモ: プロシージャ 'InitializeComponent' の変更には、
    ' Windows フォーム デザイナを使用して行ってください。
    'コード エディタを使用して変更を行わないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
		'
		'LabelSpdSpeed3Dummy
		'
		Me.LabelSpdSpeed3Dummy.Text = "Speed 3"
		Me.LabelSpdSpeed3Dummy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'LabelSpdSpeed3DecelerationTime
		'
		Me.LabelSpdSpeed3DecelerationTime.BackColor = System.Drawing.Color.Black
		Me.LabelSpdSpeed3DecelerationTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelSpdSpeed3DecelerationTime.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelSpdSpeed3DecelerationTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelSpdSpeed3DecelerationTime.Location = New System.Drawing.Point(74, 346)
		Me.LabelSpdSpeed3DecelerationTime.Name = "LabelSpdSpeed3DecelerationTime"
		Me.LabelSpdSpeed3DecelerationTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelSpdSpeed3DecelerationTime.Size = New System.Drawing.Size(112, 20)
		Me.LabelSpdSpeed3DecelerationTime.TabIndex = 198
		Me.LabelSpdSpeed3DecelerationTime.Text = "Deceleration Time"
		Me.LabelSpdSpeed3DecelerationTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelSpdSpeed3Mode
		'
		Me.LabelSpdSpeed3Mode.BackColor = System.Drawing.Color.Black
		Me.LabelSpdSpeed3Mode.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelSpdSpeed3Mode.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelSpdSpeed3Mode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelSpdSpeed3Mode.Location = New System.Drawing.Point(74, 258)
		Me.LabelSpdSpeed3Mode.Name = "LabelSpdSpeed3Mode"
		Me.LabelSpdSpeed3Mode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelSpdSpeed3Mode.Size = New System.Drawing.Size(155, 20)
		Me.LabelSpdSpeed3Mode.TabIndex = 199
		Me.LabelSpdSpeed3Mode.Text = "Mode"
		Me.LabelSpdSpeed3Mode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelSpdSpeed3StartSpeed
		'
		Me.LabelSpdSpeed3StartSpeed.BackColor = System.Drawing.Color.Black
		Me.LabelSpdSpeed3StartSpeed.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelSpdSpeed3StartSpeed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelSpdSpeed3StartSpeed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelSpdSpeed3StartSpeed.Location = New System.Drawing.Point(74, 280)
		Me.LabelSpdSpeed3StartSpeed.Name = "LabelSpdSpeed3StartSpeed"
		Me.LabelSpdSpeed3StartSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelSpdSpeed3StartSpeed.Size = New System.Drawing.Size(112, 20)
		Me.LabelSpdSpeed3StartSpeed.TabIndex = 200
		Me.LabelSpdSpeed3StartSpeed.Text = "Initial Speed"
		Me.LabelSpdSpeed3StartSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelSpdSpeed3DriveSpeed
		'
		Me.LabelSpdSpeed3DriveSpeed.BackColor = System.Drawing.Color.Black
		Me.LabelSpdSpeed3DriveSpeed.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelSpdSpeed3DriveSpeed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelSpdSpeed3DriveSpeed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelSpdSpeed3DriveSpeed.Location = New System.Drawing.Point(74, 302)
		Me.LabelSpdSpeed3DriveSpeed.Name = "LabelSpdSpeed3DriveSpeed"
		Me.LabelSpdSpeed3DriveSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelSpdSpeed3DriveSpeed.Size = New System.Drawing.Size(112, 20)
		Me.LabelSpdSpeed3DriveSpeed.TabIndex = 201
		Me.LabelSpdSpeed3DriveSpeed.Text = "Drive Speed"
		Me.LabelSpdSpeed3DriveSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelSpdSpeed3AccelerationTime
		'
		Me.LabelSpdSpeed3AccelerationTime.BackColor = System.Drawing.Color.Black
		Me.LabelSpdSpeed3AccelerationTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelSpdSpeed3AccelerationTime.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelSpdSpeed3AccelerationTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelSpdSpeed3AccelerationTime.Location = New System.Drawing.Point(74, 324)
		Me.LabelSpdSpeed3AccelerationTime.Name = "LabelSpdSpeed3AccelerationTime"
		Me.LabelSpdSpeed3AccelerationTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelSpdSpeed3AccelerationTime.Size = New System.Drawing.Size(112, 20)
		Me.LabelSpdSpeed3AccelerationTime.TabIndex = 202
		Me.LabelSpdSpeed3AccelerationTime.Text = "Acceleration Time"
		Me.LabelSpdSpeed3AccelerationTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelSpdSpeed4Dummy
		'
		Me.LabelSpdSpeed4Dummy.BackColor = System.Drawing.Color.Black
		Me.LabelSpdSpeed4Dummy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelSpdSpeed4Dummy.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelSpdSpeed4Dummy.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelSpdSpeed4Dummy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelSpdSpeed4Dummy.Location = New System.Drawing.Point(16, 369)
		Me.LabelSpdSpeed4Dummy.Name = "LabelSpdSpeed4Dummy"
		Me.LabelSpdSpeed4Dummy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelSpdSpeed4Dummy.Size = New System.Drawing.Size(57, 109)
		Me.LabelSpdSpeed4Dummy.TabIndex = 203
		Me.LabelSpdSpeed4Dummy.Text = "Speed 4"
		Me.LabelSpdSpeed4Dummy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'LabelSpdSpeed4DecelerationTime
		'
		Me.LabelSpdSpeed4DecelerationTime.BackColor = System.Drawing.Color.Black
		Me.LabelSpdSpeed4DecelerationTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelSpdSpeed4DecelerationTime.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelSpdSpeed4DecelerationTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelSpdSpeed4DecelerationTime.Location = New System.Drawing.Point(74, 457)
		Me.LabelSpdSpeed4DecelerationTime.Name = "LabelSpdSpeed4DecelerationTime"
		Me.LabelSpdSpeed4DecelerationTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelSpdSpeed4DecelerationTime.Size = New System.Drawing.Size(112, 20)
		Me.LabelSpdSpeed4DecelerationTime.TabIndex = 205
		Me.LabelSpdSpeed4DecelerationTime.Text = "Deceleration Time"
		Me.LabelSpdSpeed4DecelerationTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelSpdSpeed4Mode
		'
		Me.LabelSpdSpeed4Mode.BackColor = System.Drawing.Color.Black
		Me.LabelSpdSpeed4Mode.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelSpdSpeed4Mode.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelSpdSpeed4Mode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelSpdSpeed4Mode.Location = New System.Drawing.Point(74, 369)
		Me.LabelSpdSpeed4Mode.Name = "LabelSpdSpeed4Mode"
		Me.LabelSpdSpeed4Mode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelSpdSpeed4Mode.Size = New System.Drawing.Size(155, 20)
		Me.LabelSpdSpeed4Mode.TabIndex = 206
		Me.LabelSpdSpeed4Mode.Text = "Mode"
		Me.LabelSpdSpeed4Mode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelSpdSpeed4StartSpeed
		'
		Me.LabelSpdSpeed4StartSpeed.BackColor = System.Drawing.Color.Black
		Me.LabelSpdSpeed4StartSpeed.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelSpdSpeed4StartSpeed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelSpdSpeed4StartSpeed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelSpdSpeed4StartSpeed.Location = New System.Drawing.Point(74, 391)
		Me.LabelSpdSpeed4StartSpeed.Name = "LabelSpdSpeed4StartSpeed"
		Me.LabelSpdSpeed4StartSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelSpdSpeed4StartSpeed.Size = New System.Drawing.Size(112, 20)
		Me.LabelSpdSpeed4StartSpeed.TabIndex = 207
		Me.LabelSpdSpeed4StartSpeed.Text = "Initial Speed"
		Me.LabelSpdSpeed4StartSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelSpdSpeed4DriveSpeed
		'
		Me.LabelSpdSpeed4DriveSpeed.BackColor = System.Drawing.Color.Black
		Me.LabelSpdSpeed4DriveSpeed.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelSpdSpeed4DriveSpeed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelSpdSpeed4DriveSpeed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelSpdSpeed4DriveSpeed.Location = New System.Drawing.Point(74, 413)
		Me.LabelSpdSpeed4DriveSpeed.Name = "LabelSpdSpeed4DriveSpeed"
		Me.LabelSpdSpeed4DriveSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelSpdSpeed4DriveSpeed.Size = New System.Drawing.Size(112, 20)
		Me.LabelSpdSpeed4DriveSpeed.TabIndex = 208
		Me.LabelSpdSpeed4DriveSpeed.Text = "Drive Speed"
		Me.LabelSpdSpeed4DriveSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelSpdSpeed4AccelerationTime
		'
		Me.LabelSpdSpeed4AccelerationTime.BackColor = System.Drawing.Color.Black
		Me.LabelSpdSpeed4AccelerationTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelSpdSpeed4AccelerationTime.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelSpdSpeed4AccelerationTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelSpdSpeed4AccelerationTime.Location = New System.Drawing.Point(74, 435)
		Me.LabelSpdSpeed4AccelerationTime.Name = "LabelSpdSpeed4AccelerationTime"
		Me.LabelSpdSpeed4AccelerationTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelSpdSpeed4AccelerationTime.Size = New System.Drawing.Size(112, 20)
		Me.LabelSpdSpeed4AccelerationTime.TabIndex = 209
		Me.LabelSpdSpeed4AccelerationTime.Text = "Acceleration Time"
		Me.LabelSpdSpeed4AccelerationTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'CmbDsd1ModeX
		'
		Me.CmbDsd1ModeX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbDsd1ModeX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbDsd1ModeX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbDsd1ModeX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbDsd1ModeX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbDsd1ModeX.Location = New System.Drawing.Point(231, 36)
		Me.CmbDsd1ModeX.Name = "CmbDsd1ModeX"
		Me.CmbDsd1ModeX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbDsd1ModeX.Size = New System.Drawing.Size(104, 21)
		Me.CmbDsd1ModeX.TabIndex = 35
		'
		'CmbDsd1ModeY
		'
		Me.CmbDsd1ModeY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbDsd1ModeY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbDsd1ModeY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbDsd1ModeY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbDsd1ModeY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbDsd1ModeY.Location = New System.Drawing.Point(336, 36)
		Me.CmbDsd1ModeY.Name = "CmbDsd1ModeY"
		Me.CmbDsd1ModeY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbDsd1ModeY.Size = New System.Drawing.Size(104, 21)
		Me.CmbDsd1ModeY.TabIndex = 36
		'
		'TxtDsd1StartSpeedX
		'
		Me.TxtDsd1StartSpeedX.AcceptsReturn = True
		Me.TxtDsd1StartSpeedX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd1StartSpeedX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd1StartSpeedX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd1StartSpeedX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd1StartSpeedX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd1StartSpeedX.Location = New System.Drawing.Point(231, 58)
		Me.TxtDsd1StartSpeedX.MaxLength = 7
		Me.TxtDsd1StartSpeedX.Name = "TxtDsd1StartSpeedX"
		Me.TxtDsd1StartSpeedX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd1StartSpeedX.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd1StartSpeedX.TabIndex = 37
		Me.TxtDsd1StartSpeedX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd1StartSpeedY
		'
		Me.TxtDsd1StartSpeedY.AcceptsReturn = True
		Me.TxtDsd1StartSpeedY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd1StartSpeedY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd1StartSpeedY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd1StartSpeedY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd1StartSpeedY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd1StartSpeedY.Location = New System.Drawing.Point(336, 58)
		Me.TxtDsd1StartSpeedY.MaxLength = 7
		Me.TxtDsd1StartSpeedY.Name = "TxtDsd1StartSpeedY"
		Me.TxtDsd1StartSpeedY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd1StartSpeedY.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd1StartSpeedY.TabIndex = 38
		Me.TxtDsd1StartSpeedY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd1DriveSpeedX
		'
		Me.TxtDsd1DriveSpeedX.AcceptsReturn = True
		Me.TxtDsd1DriveSpeedX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd1DriveSpeedX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd1DriveSpeedX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd1DriveSpeedX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd1DriveSpeedX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd1DriveSpeedX.Location = New System.Drawing.Point(231, 80)
		Me.TxtDsd1DriveSpeedX.MaxLength = 7
		Me.TxtDsd1DriveSpeedX.Name = "TxtDsd1DriveSpeedX"
		Me.TxtDsd1DriveSpeedX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd1DriveSpeedX.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd1DriveSpeedX.TabIndex = 39
		Me.TxtDsd1DriveSpeedX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd1DriveSpeedY
		'
		Me.TxtDsd1DriveSpeedY.AcceptsReturn = True
		Me.TxtDsd1DriveSpeedY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd1DriveSpeedY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd1DriveSpeedY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd1DriveSpeedY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd1DriveSpeedY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd1DriveSpeedY.Location = New System.Drawing.Point(336, 80)
		Me.TxtDsd1DriveSpeedY.MaxLength = 7
		Me.TxtDsd1DriveSpeedY.Name = "TxtDsd1DriveSpeedY"
		Me.TxtDsd1DriveSpeedY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd1DriveSpeedY.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd1DriveSpeedY.TabIndex = 40
		Me.TxtDsd1DriveSpeedY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd1AccelerationTimeX
		'
		Me.TxtDsd1AccelerationTimeX.AcceptsReturn = True
		Me.TxtDsd1AccelerationTimeX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd1AccelerationTimeX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd1AccelerationTimeX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd1AccelerationTimeX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd1AccelerationTimeX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd1AccelerationTimeX.Location = New System.Drawing.Point(231, 102)
		Me.TxtDsd1AccelerationTimeX.MaxLength = 6
		Me.TxtDsd1AccelerationTimeX.Name = "TxtDsd1AccelerationTimeX"
		Me.TxtDsd1AccelerationTimeX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd1AccelerationTimeX.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd1AccelerationTimeX.TabIndex = 41
		Me.TxtDsd1AccelerationTimeX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd1AccelerationTimeY
		'
		Me.TxtDsd1AccelerationTimeY.AcceptsReturn = True
		Me.TxtDsd1AccelerationTimeY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd1AccelerationTimeY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd1AccelerationTimeY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd1AccelerationTimeY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd1AccelerationTimeY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd1AccelerationTimeY.Location = New System.Drawing.Point(336, 102)
		Me.TxtDsd1AccelerationTimeY.MaxLength = 6
		Me.TxtDsd1AccelerationTimeY.Name = "TxtDsd1AccelerationTimeY"
		Me.TxtDsd1AccelerationTimeY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd1AccelerationTimeY.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd1AccelerationTimeY.TabIndex = 42
		Me.TxtDsd1AccelerationTimeY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd1DecelerationTimeX
		'
		Me.TxtDsd1DecelerationTimeX.AcceptsReturn = True
		Me.TxtDsd1DecelerationTimeX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd1DecelerationTimeX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd1DecelerationTimeX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd1DecelerationTimeX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd1DecelerationTimeX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd1DecelerationTimeX.Location = New System.Drawing.Point(231, 124)
		Me.TxtDsd1DecelerationTimeX.MaxLength = 6
		Me.TxtDsd1DecelerationTimeX.Name = "TxtDsd1DecelerationTimeX"
		Me.TxtDsd1DecelerationTimeX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd1DecelerationTimeX.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd1DecelerationTimeX.TabIndex = 43
		Me.TxtDsd1DecelerationTimeX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd1DecelerationTimeY
		'
		Me.TxtDsd1DecelerationTimeY.AcceptsReturn = True
		Me.TxtDsd1DecelerationTimeY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd1DecelerationTimeY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd1DecelerationTimeY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd1DecelerationTimeY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd1DecelerationTimeY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd1DecelerationTimeY.Location = New System.Drawing.Point(336, 124)
		Me.TxtDsd1DecelerationTimeY.MaxLength = 6
		Me.TxtDsd1DecelerationTimeY.Name = "TxtDsd1DecelerationTimeY"
		Me.TxtDsd1DecelerationTimeY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd1DecelerationTimeY.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd1DecelerationTimeY.TabIndex = 44
		Me.TxtDsd1DecelerationTimeY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'CmbDsd2ModeX
		'
		Me.CmbDsd2ModeX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbDsd2ModeX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbDsd2ModeX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbDsd2ModeX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbDsd2ModeX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbDsd2ModeX.Location = New System.Drawing.Point(231, 147)
		Me.CmbDsd2ModeX.Name = "CmbDsd2ModeX"
		Me.CmbDsd2ModeX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbDsd2ModeX.Size = New System.Drawing.Size(104, 21)
		Me.CmbDsd2ModeX.TabIndex = 45
		'
		'CmbDsd2ModeY
		'
		Me.CmbDsd2ModeY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbDsd2ModeY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbDsd2ModeY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbDsd2ModeY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbDsd2ModeY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbDsd2ModeY.Location = New System.Drawing.Point(336, 147)
		Me.CmbDsd2ModeY.Name = "CmbDsd2ModeY"
		Me.CmbDsd2ModeY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbDsd2ModeY.Size = New System.Drawing.Size(104, 21)
		Me.CmbDsd2ModeY.TabIndex = 46
		'
		'TxtDsd2StartSpeedX
		'
		Me.TxtDsd2StartSpeedX.AcceptsReturn = True
		Me.TxtDsd2StartSpeedX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd2StartSpeedX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd2StartSpeedX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd2StartSpeedX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd2StartSpeedX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd2StartSpeedX.Location = New System.Drawing.Point(231, 169)
		Me.TxtDsd2StartSpeedX.MaxLength = 7
		Me.TxtDsd2StartSpeedX.Name = "TxtDsd2StartSpeedX"
		Me.TxtDsd2StartSpeedX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd2StartSpeedX.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd2StartSpeedX.TabIndex = 47
		Me.TxtDsd2StartSpeedX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd2StartSpeedY
		'
		Me.TxtDsd2StartSpeedY.AcceptsReturn = True
		Me.TxtDsd2StartSpeedY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd2StartSpeedY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd2StartSpeedY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd2StartSpeedY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd2StartSpeedY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd2StartSpeedY.Location = New System.Drawing.Point(336, 169)
		Me.TxtDsd2StartSpeedY.MaxLength = 7
		Me.TxtDsd2StartSpeedY.Name = "TxtDsd2StartSpeedY"
		Me.TxtDsd2StartSpeedY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd2StartSpeedY.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd2StartSpeedY.TabIndex = 48
		Me.TxtDsd2StartSpeedY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd2DriveSpeedX
		'
		Me.TxtDsd2DriveSpeedX.AcceptsReturn = True
		Me.TxtDsd2DriveSpeedX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd2DriveSpeedX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd2DriveSpeedX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd2DriveSpeedX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd2DriveSpeedX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd2DriveSpeedX.Location = New System.Drawing.Point(231, 191)
		Me.TxtDsd2DriveSpeedX.MaxLength = 7
		Me.TxtDsd2DriveSpeedX.Name = "TxtDsd2DriveSpeedX"
		Me.TxtDsd2DriveSpeedX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd2DriveSpeedX.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd2DriveSpeedX.TabIndex = 49
		Me.TxtDsd2DriveSpeedX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd2DriveSpeedY
		'
		Me.TxtDsd2DriveSpeedY.AcceptsReturn = True
		Me.TxtDsd2DriveSpeedY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd2DriveSpeedY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd2DriveSpeedY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd2DriveSpeedY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd2DriveSpeedY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd2DriveSpeedY.Location = New System.Drawing.Point(336, 191)
		Me.TxtDsd2DriveSpeedY.MaxLength = 7
		Me.TxtDsd2DriveSpeedY.Name = "TxtDsd2DriveSpeedY"
		Me.TxtDsd2DriveSpeedY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd2DriveSpeedY.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd2DriveSpeedY.TabIndex = 50
		Me.TxtDsd2DriveSpeedY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd2AccelerationTimeX
		'
		Me.TxtDsd2AccelerationTimeX.AcceptsReturn = True
		Me.TxtDsd2AccelerationTimeX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd2AccelerationTimeX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd2AccelerationTimeX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd2AccelerationTimeX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd2AccelerationTimeX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd2AccelerationTimeX.Location = New System.Drawing.Point(231, 213)
		Me.TxtDsd2AccelerationTimeX.MaxLength = 6
		Me.TxtDsd2AccelerationTimeX.Name = "TxtDsd2AccelerationTimeX"
		Me.TxtDsd2AccelerationTimeX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd2AccelerationTimeX.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd2AccelerationTimeX.TabIndex = 51
		Me.TxtDsd2AccelerationTimeX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd2AccelerationTimeY
		'
		Me.TxtDsd2AccelerationTimeY.AcceptsReturn = True
		Me.TxtDsd2AccelerationTimeY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd2AccelerationTimeY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd2AccelerationTimeY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd2AccelerationTimeY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd2AccelerationTimeY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd2AccelerationTimeY.Location = New System.Drawing.Point(336, 213)
		Me.TxtDsd2AccelerationTimeY.MaxLength = 6
		Me.TxtDsd2AccelerationTimeY.Name = "TxtDsd2AccelerationTimeY"
		Me.TxtDsd2AccelerationTimeY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd2AccelerationTimeY.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd2AccelerationTimeY.TabIndex = 52
		Me.TxtDsd2AccelerationTimeY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd2DecelerationTimeX
		'
		Me.TxtDsd2DecelerationTimeX.AcceptsReturn = True
		Me.TxtDsd2DecelerationTimeX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd2DecelerationTimeX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd2DecelerationTimeX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd2DecelerationTimeX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd2DecelerationTimeX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd2DecelerationTimeX.Location = New System.Drawing.Point(231, 235)
		Me.TxtDsd2DecelerationTimeX.MaxLength = 6
		Me.TxtDsd2DecelerationTimeX.Name = "TxtDsd2DecelerationTimeX"
		Me.TxtDsd2DecelerationTimeX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd2DecelerationTimeX.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd2DecelerationTimeX.TabIndex = 53
		Me.TxtDsd2DecelerationTimeX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd2DecelerationTimeY
		'
		Me.TxtDsd2DecelerationTimeY.AcceptsReturn = True
		Me.TxtDsd2DecelerationTimeY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd2DecelerationTimeY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd2DecelerationTimeY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd2DecelerationTimeY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd2DecelerationTimeY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd2DecelerationTimeY.Location = New System.Drawing.Point(336, 235)
		Me.TxtDsd2DecelerationTimeY.MaxLength = 6
		Me.TxtDsd2DecelerationTimeY.Name = "TxtDsd2DecelerationTimeY"
		Me.TxtDsd2DecelerationTimeY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd2DecelerationTimeY.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd2DecelerationTimeY.TabIndex = 54
		Me.TxtDsd2DecelerationTimeY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'CmbDsd3ModeX
		'
		Me.CmbDsd3ModeX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbDsd3ModeX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbDsd3ModeX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbDsd3ModeX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbDsd3ModeX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbDsd3ModeX.Location = New System.Drawing.Point(231, 258)
		Me.CmbDsd3ModeX.Name = "CmbDsd3ModeX"
		Me.CmbDsd3ModeX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbDsd3ModeX.Size = New System.Drawing.Size(106, 21)
		Me.CmbDsd3ModeX.TabIndex = 55
		'
		'CmbDsd3ModeY
		'
		Me.CmbDsd3ModeY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbDsd3ModeY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbDsd3ModeY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbDsd3ModeY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbDsd3ModeY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbDsd3ModeY.Location = New System.Drawing.Point(336, 258)
		Me.CmbDsd3ModeY.Name = "CmbDsd3ModeY"
		Me.CmbDsd3ModeY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbDsd3ModeY.Size = New System.Drawing.Size(104, 21)
		Me.CmbDsd3ModeY.TabIndex = 56
		'
		'TxtDsd3StartSpeedX
		'
		Me.TxtDsd3StartSpeedX.AcceptsReturn = True
		Me.TxtDsd3StartSpeedX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd3StartSpeedX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd3StartSpeedX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd3StartSpeedX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd3StartSpeedX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd3StartSpeedX.Location = New System.Drawing.Point(231, 280)
		Me.TxtDsd3StartSpeedX.MaxLength = 7
		Me.TxtDsd3StartSpeedX.Name = "TxtDsd3StartSpeedX"
		Me.TxtDsd3StartSpeedX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd3StartSpeedX.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd3StartSpeedX.TabIndex = 57
		Me.TxtDsd3StartSpeedX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd3StartSpeedY
		'
		Me.TxtDsd3StartSpeedY.AcceptsReturn = True
		Me.TxtDsd3StartSpeedY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd3StartSpeedY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd3StartSpeedY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd3StartSpeedY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd3StartSpeedY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd3StartSpeedY.Location = New System.Drawing.Point(336, 280)
		Me.TxtDsd3StartSpeedY.MaxLength = 7
		Me.TxtDsd3StartSpeedY.Name = "TxtDsd3StartSpeedY"
		Me.TxtDsd3StartSpeedY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd3StartSpeedY.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd3StartSpeedY.TabIndex = 58
		Me.TxtDsd3StartSpeedY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd3DriveSpeedX
		'
		Me.TxtDsd3DriveSpeedX.AcceptsReturn = True
		Me.TxtDsd3DriveSpeedX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd3DriveSpeedX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd3DriveSpeedX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd3DriveSpeedX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd3DriveSpeedX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd3DriveSpeedX.Location = New System.Drawing.Point(231, 302)
		Me.TxtDsd3DriveSpeedX.MaxLength = 7
		Me.TxtDsd3DriveSpeedX.Name = "TxtDsd3DriveSpeedX"
		Me.TxtDsd3DriveSpeedX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd3DriveSpeedX.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd3DriveSpeedX.TabIndex = 59
		Me.TxtDsd3DriveSpeedX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd3DriveSpeedY
		'
		Me.TxtDsd3DriveSpeedY.AcceptsReturn = True
		Me.TxtDsd3DriveSpeedY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd3DriveSpeedY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd3DriveSpeedY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd3DriveSpeedY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd3DriveSpeedY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd3DriveSpeedY.Location = New System.Drawing.Point(336, 302)
		Me.TxtDsd3DriveSpeedY.MaxLength = 7
		Me.TxtDsd3DriveSpeedY.Name = "TxtDsd3DriveSpeedY"
		Me.TxtDsd3DriveSpeedY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd3DriveSpeedY.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd3DriveSpeedY.TabIndex = 60
		Me.TxtDsd3DriveSpeedY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd3AccelerationTimeX
		'
		Me.TxtDsd3AccelerationTimeX.AcceptsReturn = True
		Me.TxtDsd3AccelerationTimeX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd3AccelerationTimeX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd3AccelerationTimeX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd3AccelerationTimeX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd3AccelerationTimeX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd3AccelerationTimeX.Location = New System.Drawing.Point(231, 324)
		Me.TxtDsd3AccelerationTimeX.MaxLength = 6
		Me.TxtDsd3AccelerationTimeX.Name = "TxtDsd3AccelerationTimeX"
		Me.TxtDsd3AccelerationTimeX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd3AccelerationTimeX.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd3AccelerationTimeX.TabIndex = 61
		Me.TxtDsd3AccelerationTimeX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd3AccelerationTimeY
		'
		Me.TxtDsd3AccelerationTimeY.AcceptsReturn = True
		Me.TxtDsd3AccelerationTimeY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd3AccelerationTimeY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd3AccelerationTimeY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd3AccelerationTimeY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd3AccelerationTimeY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd3AccelerationTimeY.Location = New System.Drawing.Point(336, 324)
		Me.TxtDsd3AccelerationTimeY.MaxLength = 6
		Me.TxtDsd3AccelerationTimeY.Name = "TxtDsd3AccelerationTimeY"
		Me.TxtDsd3AccelerationTimeY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd3AccelerationTimeY.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd3AccelerationTimeY.TabIndex = 62
		Me.TxtDsd3AccelerationTimeY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd3DecelerationTimeX
		'
		Me.TxtDsd3DecelerationTimeX.AcceptsReturn = True
		Me.TxtDsd3DecelerationTimeX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd3DecelerationTimeX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd3DecelerationTimeX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd3DecelerationTimeX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd3DecelerationTimeX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd3DecelerationTimeX.Location = New System.Drawing.Point(231, 346)
		Me.TxtDsd3DecelerationTimeX.MaxLength = 6
		Me.TxtDsd3DecelerationTimeX.Name = "TxtDsd3DecelerationTimeX"
		Me.TxtDsd3DecelerationTimeX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd3DecelerationTimeX.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd3DecelerationTimeX.TabIndex = 63
		Me.TxtDsd3DecelerationTimeX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd3DecelerationTimeY
		'
		Me.TxtDsd3DecelerationTimeY.AcceptsReturn = True
		Me.TxtDsd3DecelerationTimeY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd3DecelerationTimeY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd3DecelerationTimeY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd3DecelerationTimeY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd3DecelerationTimeY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd3DecelerationTimeY.Location = New System.Drawing.Point(336, 346)
		Me.TxtDsd3DecelerationTimeY.MaxLength = 6
		Me.TxtDsd3DecelerationTimeY.Name = "TxtDsd3DecelerationTimeY"
		Me.TxtDsd3DecelerationTimeY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd3DecelerationTimeY.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd3DecelerationTimeY.TabIndex = 64
		Me.TxtDsd3DecelerationTimeY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'CmbDsd4ModeX
		'
		Me.CmbDsd4ModeX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbDsd4ModeX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbDsd4ModeX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbDsd4ModeX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbDsd4ModeX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbDsd4ModeX.Location = New System.Drawing.Point(231, 369)
		Me.CmbDsd4ModeX.Name = "CmbDsd4ModeX"
		Me.CmbDsd4ModeX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbDsd4ModeX.Size = New System.Drawing.Size(104, 21)
		Me.CmbDsd4ModeX.TabIndex = 65
		'
		'CmbDsd4ModeY
		'
		Me.CmbDsd4ModeY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbDsd4ModeY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbDsd4ModeY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbDsd4ModeY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbDsd4ModeY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbDsd4ModeY.Location = New System.Drawing.Point(336, 369)
		Me.CmbDsd4ModeY.Name = "CmbDsd4ModeY"
		Me.CmbDsd4ModeY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbDsd4ModeY.Size = New System.Drawing.Size(104, 21)
		Me.CmbDsd4ModeY.TabIndex = 66
		'
		'TxtDsd4StartSpeedX
		'
		Me.TxtDsd4StartSpeedX.AcceptsReturn = True
		Me.TxtDsd4StartSpeedX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd4StartSpeedX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd4StartSpeedX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd4StartSpeedX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd4StartSpeedX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd4StartSpeedX.Location = New System.Drawing.Point(231, 391)
		Me.TxtDsd4StartSpeedX.MaxLength = 7
		Me.TxtDsd4StartSpeedX.Name = "TxtDsd4StartSpeedX"
		Me.TxtDsd4StartSpeedX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd4StartSpeedX.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd4StartSpeedX.TabIndex = 67
		Me.TxtDsd4StartSpeedX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd4StartSpeedY
		'
		Me.TxtDsd4StartSpeedY.AcceptsReturn = True
		Me.TxtDsd4StartSpeedY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd4StartSpeedY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd4StartSpeedY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd4StartSpeedY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd4StartSpeedY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd4StartSpeedY.Location = New System.Drawing.Point(336, 391)
		Me.TxtDsd4StartSpeedY.MaxLength = 7
		Me.TxtDsd4StartSpeedY.Name = "TxtDsd4StartSpeedY"
		Me.TxtDsd4StartSpeedY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd4StartSpeedY.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd4StartSpeedY.TabIndex = 68
		Me.TxtDsd4StartSpeedY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd4DriveSpeedX
		'
		Me.TxtDsd4DriveSpeedX.AcceptsReturn = True
		Me.TxtDsd4DriveSpeedX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd4DriveSpeedX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd4DriveSpeedX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd4DriveSpeedX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd4DriveSpeedX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd4DriveSpeedX.Location = New System.Drawing.Point(231, 413)
		Me.TxtDsd4DriveSpeedX.MaxLength = 7
		Me.TxtDsd4DriveSpeedX.Name = "TxtDsd4DriveSpeedX"
		Me.TxtDsd4DriveSpeedX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd4DriveSpeedX.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd4DriveSpeedX.TabIndex = 69
		Me.TxtDsd4DriveSpeedX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd4DriveSpeedY
		'
		Me.TxtDsd4DriveSpeedY.AcceptsReturn = True
		Me.TxtDsd4DriveSpeedY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd4DriveSpeedY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd4DriveSpeedY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd4DriveSpeedY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd4DriveSpeedY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd4DriveSpeedY.Location = New System.Drawing.Point(336, 413)
		Me.TxtDsd4DriveSpeedY.MaxLength = 7
		Me.TxtDsd4DriveSpeedY.Name = "TxtDsd4DriveSpeedY"
		Me.TxtDsd4DriveSpeedY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd4DriveSpeedY.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd4DriveSpeedY.TabIndex = 70
		Me.TxtDsd4DriveSpeedY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd4AccelerationTimeX
		'
		Me.TxtDsd4AccelerationTimeX.AcceptsReturn = True
		Me.TxtDsd4AccelerationTimeX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd4AccelerationTimeX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd4AccelerationTimeX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd4AccelerationTimeX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd4AccelerationTimeX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd4AccelerationTimeX.Location = New System.Drawing.Point(231, 435)
		Me.TxtDsd4AccelerationTimeX.MaxLength = 6
		Me.TxtDsd4AccelerationTimeX.Name = "TxtDsd4AccelerationTimeX"
		Me.TxtDsd4AccelerationTimeX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd4AccelerationTimeX.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd4AccelerationTimeX.TabIndex = 71
		Me.TxtDsd4AccelerationTimeX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd4AccelerationTimeY
		'
		Me.TxtDsd4AccelerationTimeY.AcceptsReturn = True
		Me.TxtDsd4AccelerationTimeY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd4AccelerationTimeY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd4AccelerationTimeY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd4AccelerationTimeY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd4AccelerationTimeY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd4AccelerationTimeY.Location = New System.Drawing.Point(336, 435)
		Me.TxtDsd4AccelerationTimeY.MaxLength = 6
		Me.TxtDsd4AccelerationTimeY.Name = "TxtDsd4AccelerationTimeY"
		Me.TxtDsd4AccelerationTimeY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd4AccelerationTimeY.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd4AccelerationTimeY.TabIndex = 72
		Me.TxtDsd4AccelerationTimeY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd4DecelerationTimeX
		'
		Me.TxtDsd4DecelerationTimeX.AcceptsReturn = True
		Me.TxtDsd4DecelerationTimeX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd4DecelerationTimeX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd4DecelerationTimeX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd4DecelerationTimeX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd4DecelerationTimeX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd4DecelerationTimeX.Location = New System.Drawing.Point(231, 457)
		Me.TxtDsd4DecelerationTimeX.MaxLength = 6
		Me.TxtDsd4DecelerationTimeX.Name = "TxtDsd4DecelerationTimeX"
		Me.TxtDsd4DecelerationTimeX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd4DecelerationTimeX.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd4DecelerationTimeX.TabIndex = 73
		Me.TxtDsd4DecelerationTimeX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDsd4DecelerationTimeY
		'
		Me.TxtDsd4DecelerationTimeY.AcceptsReturn = True
		Me.TxtDsd4DecelerationTimeY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtDsd4DecelerationTimeY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDsd4DecelerationTimeY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtDsd4DecelerationTimeY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDsd4DecelerationTimeY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtDsd4DecelerationTimeY.Location = New System.Drawing.Point(336, 457)
		Me.TxtDsd4DecelerationTimeY.MaxLength = 6
		Me.TxtDsd4DecelerationTimeY.Name = "TxtDsd4DecelerationTimeY"
		Me.TxtDsd4DecelerationTimeY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDsd4DecelerationTimeY.Size = New System.Drawing.Size(104, 21)
		Me.TxtDsd4DecelerationTimeY.TabIndex = 74
		Me.TxtDsd4DecelerationTimeY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'GbxDsdGuide
		'
		Me.GbxDsdGuide.BackColor = System.Drawing.SystemColors.Control
		Me.GbxDsdGuide.Controls.Add(Me.LblRangeSpeed)
		Me.GbxDsdGuide.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GbxDsdGuide.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GbxDsdGuide.Location = New System.Drawing.Point(448, 203)
	End Sub
End Class
