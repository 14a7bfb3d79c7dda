Partial Class FrmConfiguration
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Me.CmbModHardwareLimitActiveLevelY.Size = New System.Drawing.Size(115, 21)
        Me.CmbModHardwareLimitActiveLevelY.TabIndex = 17
        Me.CmbModSoftwareLimitEnableX.BackColor = System.Drawing.SystemColors.Window
        Me.CmbModSoftwareLimitEnableX.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbModSoftwareLimitEnableX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbModSoftwareLimitEnableX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbModSoftwareLimitEnableX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbModSoftwareLimitEnableX.Location = New System.Drawing.Point(197, 168)
        Me.CmbModSoftwareLimitEnableX.Name = "CmbModSoftwareLimitEnableX"
        Me.CmbModSoftwareLimitEnableX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbModSoftwareLimitEnableX.Size = New System.Drawing.Size(115, 21)
        Me.CmbModSoftwareLimitEnableX.TabIndex = 18
        Me.CmbModSoftwareLimitEnableY.BackColor = System.Drawing.SystemColors.Window
        Me.CmbModSoftwareLimitEnableY.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbModSoftwareLimitEnableY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbModSoftwareLimitEnableY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbModSoftwareLimitEnableY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbModSoftwareLimitEnableY.Location = New System.Drawing.Point(314, 168)
        Me.CmbModSoftwareLimitEnableY.Name = "CmbModSoftwareLimitEnableY"
        Me.CmbModSoftwareLimitEnableY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbModSoftwareLimitEnableY.Size = New System.Drawing.Size(115, 21)
        Me.CmbModSoftwareLimitEnableY.TabIndex = 19
        Me.CmbModSoftwareLimitStopModeX.BackColor = System.Drawing.SystemColors.Window
        Me.CmbModSoftwareLimitStopModeX.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbModSoftwareLimitStopModeX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbModSoftwareLimitStopModeX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbModSoftwareLimitStopModeX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbModSoftwareLimitStopModeX.Location = New System.Drawing.Point(197, 190)
        Me.CmbModSoftwareLimitStopModeX.Name = "CmbModSoftwareLimitStopModeX"
        Me.CmbModSoftwareLimitStopModeX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbModSoftwareLimitStopModeX.Size = New System.Drawing.Size(115, 21)
        Me.CmbModSoftwareLimitStopModeX.TabIndex = 20
        Me.CmbModSoftwareLimitStopModeY.BackColor = System.Drawing.SystemColors.Window
        Me.CmbModSoftwareLimitStopModeY.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbModSoftwareLimitStopModeY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbModSoftwareLimitStopModeY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbModSoftwareLimitStopModeY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbModSoftwareLimitStopModeY.Location = New System.Drawing.Point(314, 190)
        Me.CmbModSoftwareLimitStopModeY.Name = "CmbModSoftwareLimitStopModeY"
        Me.CmbModSoftwareLimitStopModeY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbModSoftwareLimitStopModeY.Size = New System.Drawing.Size(115, 21)
        Me.CmbModSoftwareLimitStopModeY.TabIndex = 21
        Me.CmbModEndPulseY.BackColor = System.Drawing.SystemColors.Window
        Me.CmbModEndPulseY.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbModEndPulseY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbModEndPulseY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbModEndPulseY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbModEndPulseY.Location = New System.Drawing.Point(314, 212)
        Me.CmbModEndPulseY.Name = "CmbModEndPulseY"
        Me.CmbModEndPulseY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbModEndPulseY.Size = New System.Drawing.Size(115, 21)
        Me.CmbModEndPulseY.TabIndex = 23
        Me.CmbModPowerOnHomeSearchStartX.BackColor = System.Drawing.SystemColors.Window
        Me.CmbModPowerOnHomeSearchStartX.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbModPowerOnHomeSearchStartX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbModPowerOnHomeSearchStartX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbModPowerOnHomeSearchStartX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbModPowerOnHomeSearchStartX.Location = New System.Drawing.Point(197, 278)
        Me.CmbModPowerOnHomeSearchStartX.Name = "CmbModPowerOnHomeSearchStartX"
        Me.CmbModPowerOnHomeSearchStartX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbModPowerOnHomeSearchStartX.Size = New System.Drawing.Size(115, 21)
        Me.CmbModPowerOnHomeSearchStartX.TabIndex = 28
        Me.CmbModPowerOnHomeSearchStartY.BackColor = System.Drawing.SystemColors.Window
        Me.CmbModPowerOnHomeSearchStartY.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbModPowerOnHomeSearchStartY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbModPowerOnHomeSearchStartY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbModPowerOnHomeSearchStartY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbModPowerOnHomeSearchStartY.Location = New System.Drawing.Point(314, 278)
        Me.CmbModPowerOnHomeSearchStartY.Name = "CmbModPowerOnHomeSearchStartY"
        Me.CmbModPowerOnHomeSearchStartY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbModPowerOnHomeSearchStartY.Size = New System.Drawing.Size(115, 21)
        Me.CmbModPowerOnHomeSearchStartY.TabIndex = 29
        Me.CmbModPowerOnProgramStartX.BackColor = System.Drawing.SystemColors.Window
        Me.CmbModPowerOnProgramStartX.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbModPowerOnProgramStartX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbModPowerOnProgramStartX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbModPowerOnProgramStartX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbModPowerOnProgramStartX.Location = New System.Drawing.Point(197, 300)
        Me.CmbModPowerOnProgramStartX.Name = "CmbModPowerOnProgramStartX"
        Me.CmbModPowerOnProgramStartX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbModPowerOnProgramStartX.Size = New System.Drawing.Size(115, 21)
        Me.CmbModPowerOnProgramStartX.TabIndex = 30
        Me.CmbModPowerOnProgramStartY.BackColor = System.Drawing.SystemColors.Window
        Me.CmbModPowerOnProgramStartY.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbModPowerOnProgramStartY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbModPowerOnProgramStartY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbModPowerOnProgramStartY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbModPowerOnProgramStartY.Location = New System.Drawing.Point(314, 300)
        Me.CmbModPowerOnProgramStartY.Name = "CmbModPowerOnProgramStartY"
        Me.CmbModPowerOnProgramStartY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbModPowerOnProgramStartY.Size = New System.Drawing.Size(115, 21)
        Me.CmbModPowerOnProgramStartY.TabIndex = 31
        Me.CmbModEndPulseX.BackColor = System.Drawing.SystemColors.Window
        Me.CmbModEndPulseX.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbModEndPulseX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbModEndPulseX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbModEndPulseX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbModEndPulseX.Location = New System.Drawing.Point(197, 212)
        Me.CmbModEndPulseX.Name = "CmbModEndPulseX"
        Me.CmbModEndPulseX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbModEndPulseX.Size = New System.Drawing.Size(115, 21)
        Me.CmbModEndPulseX.TabIndex = 22
        Me.CmbModStepOutDetectingTimingY.BackColor = System.Drawing.SystemColors.Window
        Me.CmbModStepOutDetectingTimingY.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbModStepOutDetectingTimingY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbModStepOutDetectingTimingY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbModStepOutDetectingTimingY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbModStepOutDetectingTimingY.Location = New System.Drawing.Point(314, 256)
        Me.CmbModStepOutDetectingTimingY.Name = "CmbModStepOutDetectingTimingY"
        Me.CmbModStepOutDetectingTimingY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbModStepOutDetectingTimingY.Size = New System.Drawing.Size(115, 21)
        Me.CmbModStepOutDetectingTimingY.TabIndex = 27
        Me.CmbModStepOutDetectingTimingX.BackColor = System.Drawing.SystemColors.Window
        Me.CmbModStepOutDetectingTimingX.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbModStepOutDetectingTimingX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbModStepOutDetectingTimingX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbModStepOutDetectingTimingX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbModStepOutDetectingTimingX.Location = New System.Drawing.Point(197, 256)
        Me.CmbModStepOutDetectingTimingX.Name = "CmbModStepOutDetectingTimingX"
        Me.CmbModStepOutDetectingTimingX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbModStepOutDetectingTimingX.Size = New System.Drawing.Size(115, 21)
        Me.CmbModStepOutDetectingTimingX.TabIndex = 26
        Me.CmbModStepOutDetectionY.BackColor = System.Drawing.SystemColors.Window
        Me.CmbModStepOutDetectionY.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbModStepOutDetectionY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbModStepOutDetectionY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbModStepOutDetectionY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbModStepOutDetectionY.Location = New System.Drawing.Point(314, 234)
        Me.CmbModStepOutDetectionY.Name = "CmbModStepOutDetectionY"
        Me.CmbModStepOutDetectionY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbModStepOutDetectionY.Size = New System.Drawing.Size(115, 21)
        Me.CmbModStepOutDetectionY.TabIndex = 25
        Me.CmbModStepOutDetectionX.BackColor = System.Drawing.SystemColors.Window
        Me.CmbModStepOutDetectionX.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbModStepOutDetectionX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbModStepOutDetectionX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbModStepOutDetectionX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbModStepOutDetectionX.Location = New System.Drawing.Point(197, 234)
        Me.CmbModStepOutDetectionX.Name = "CmbModStepOutDetectionX"
        Me.CmbModStepOutDetectionX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbModStepOutDetectionX.Size = New System.Drawing.Size(115, 21)
        Me.CmbModStepOutDetectionX.TabIndex = 24
        Me._SSTabConfig_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me._SSTabConfig_TabPage1.Controls.Add(Me.Label11)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LblInformation)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LblDsd4DriveSpeedUnit)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LblDsd4DecelTimeUnit)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LblDsd4AccelTimeUnit)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LblDsd4StartSpeedUnit)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LblDsd3DriveSpeedUnit)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LblDsd3DecelTimeUnit)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LblDsd3AccelTimeUnit)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LblDsd3StartSpeedUnit)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LblDsd2DriveSpeedUnit)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LblDsd2DecelTimeUnit)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LblDsd2AccelTimeUnit)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LblDsd2StartSpeedUnit)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LblDsd1DriveSpeedUnit)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LblDsd1DecelTimeUnit)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LblDsd1AccelTimeUnit)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LblDsd1StartSpeedUnit)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpeedY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpeedX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed1Dummy)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed1DecelerationTime)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed1Mode)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed1StartSpeed)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed1DriveSpeed)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed1AccelerationTime)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed2Dummy)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed2DecelerationTime)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed2Mode)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed2StartSpeed)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed2DriveSpeed)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed2AccelerationTime)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed3Dummy)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed3DecelerationTime)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed3Mode)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed3StartSpeed)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed3DriveSpeed)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed3AccelerationTime)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed4Dummy)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed4DecelerationTime)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed4Mode)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed4StartSpeed)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed4DriveSpeed)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.LabelSpdSpeed4AccelerationTime)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.CmbDsd1ModeX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.CmbDsd1ModeY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd1StartSpeedX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd1StartSpeedY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd1DriveSpeedX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd1DriveSpeedY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd1AccelerationTimeX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd1AccelerationTimeY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd1DecelerationTimeX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd1DecelerationTimeY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.CmbDsd2ModeX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.CmbDsd2ModeY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd2StartSpeedX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd2StartSpeedY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd2DriveSpeedX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd2DriveSpeedY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd2AccelerationTimeX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd2AccelerationTimeY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd2DecelerationTimeX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd2DecelerationTimeY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.CmbDsd3ModeX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.CmbDsd3ModeY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd3StartSpeedX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd3StartSpeedY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd3DriveSpeedX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd3DriveSpeedY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd3AccelerationTimeX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd3AccelerationTimeY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd3DecelerationTimeX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd3DecelerationTimeY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.CmbDsd4ModeX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.CmbDsd4ModeY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd4StartSpeedX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd4StartSpeedY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd4DriveSpeedX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd4DriveSpeedY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd4AccelerationTimeX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd4AccelerationTimeY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd4DecelerationTimeX)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.TxtDsd4DecelerationTimeY)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.GbxDsdGuide)
        Me._SSTabConfig_TabPage1.Controls.Add(Me.PicSpeedMode)
        Me._SSTabConfig_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTabConfig_TabPage1.Name = "_SSTabConfig_TabPage1"
        Me._SSTabConfig_TabPage1.Size = New System.Drawing.Size(752, 490)
        Me._SSTabConfig_TabPage1.TabIndex = 1
        Me._SSTabConfig_TabPage1.Text = "Speed"
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(448, 306)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 250
        Me.Label11.Text = "Caution"
        Me.Label11.Visible = False
        Me.LblInformation.AutoEllipsis = True
        Me.LblInformation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInformation.Location = New System.Drawing.Point(449, 320)
        Me.LblInformation.Name = "LblInformation"
        Me.LblInformation.Size = New System.Drawing.Size(253, 158)
        Me.LblInformation.TabIndex = 249
        Me.LblInformation.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.LblInformation.Visible = False
        Me.LblDsd4DriveSpeedUnit.BackColor = System.Drawing.Color.Black
        Me.LblDsd4DriveSpeedUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDsd4DriveSpeedUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDsd4DriveSpeedUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDsd4DriveSpeedUnit.Location = New System.Drawing.Point(182, 413)
        Me.LblDsd4DriveSpeedUnit.Name = "LblDsd4DriveSpeedUnit"
        Me.LblDsd4DriveSpeedUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDsd4DriveSpeedUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblDsd4DriveSpeedUnit.TabIndex = 248
        Me.LblDsd4DriveSpeedUnit.Text = "[pps]"
        Me.LblDsd4DriveSpeedUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDsd4DecelTimeUnit.BackColor = System.Drawing.Color.Black
        Me.LblDsd4DecelTimeUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDsd4DecelTimeUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDsd4DecelTimeUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDsd4DecelTimeUnit.Location = New System.Drawing.Point(182, 457)
        Me.LblDsd4DecelTimeUnit.Name = "LblDsd4DecelTimeUnit"
        Me.LblDsd4DecelTimeUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDsd4DecelTimeUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblDsd4DecelTimeUnit.TabIndex = 247
        Me.LblDsd4DecelTimeUnit.Text = "[msec]"
        Me.LblDsd4DecelTimeUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDsd4AccelTimeUnit.BackColor = System.Drawing.Color.Black
        Me.LblDsd4AccelTimeUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDsd4AccelTimeUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDsd4AccelTimeUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDsd4AccelTimeUnit.Location = New System.Drawing.Point(182, 435)
        Me.LblDsd4AccelTimeUnit.Name = "LblDsd4AccelTimeUnit"
        Me.LblDsd4AccelTimeUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDsd4AccelTimeUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblDsd4AccelTimeUnit.TabIndex = 246
        Me.LblDsd4AccelTimeUnit.Text = "[msec]"
        Me.LblDsd4AccelTimeUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDsd4StartSpeedUnit.BackColor = System.Drawing.Color.Black
        Me.LblDsd4StartSpeedUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDsd4StartSpeedUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDsd4StartSpeedUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDsd4StartSpeedUnit.Location = New System.Drawing.Point(182, 391)
        Me.LblDsd4StartSpeedUnit.Name = "LblDsd4StartSpeedUnit"
        Me.LblDsd4StartSpeedUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDsd4StartSpeedUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblDsd4StartSpeedUnit.TabIndex = 245
        Me.LblDsd4StartSpeedUnit.Text = "[pps]"
        Me.LblDsd4StartSpeedUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDsd3DriveSpeedUnit.BackColor = System.Drawing.Color.Black
        Me.LblDsd3DriveSpeedUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDsd3DriveSpeedUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDsd3DriveSpeedUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDsd3DriveSpeedUnit.Location = New System.Drawing.Point(182, 302)
        Me.LblDsd3DriveSpeedUnit.Name = "LblDsd3DriveSpeedUnit"
        Me.LblDsd3DriveSpeedUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDsd3DriveSpeedUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblDsd3DriveSpeedUnit.TabIndex = 244
        Me.LblDsd3DriveSpeedUnit.Text = "[pps]"
        Me.LblDsd3DriveSpeedUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDsd3DecelTimeUnit.BackColor = System.Drawing.Color.Black
        Me.LblDsd3DecelTimeUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDsd3DecelTimeUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDsd3DecelTimeUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDsd3DecelTimeUnit.Location = New System.Drawing.Point(182, 346)
        Me.LblDsd3DecelTimeUnit.Name = "LblDsd3DecelTimeUnit"
        Me.LblDsd3DecelTimeUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDsd3DecelTimeUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblDsd3DecelTimeUnit.TabIndex = 243
        Me.LblDsd3DecelTimeUnit.Text = "[msec]"
        Me.LblDsd3DecelTimeUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDsd3AccelTimeUnit.BackColor = System.Drawing.Color.Black
        Me.LblDsd3AccelTimeUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDsd3AccelTimeUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDsd3AccelTimeUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDsd3AccelTimeUnit.Location = New System.Drawing.Point(182, 324)
        Me.LblDsd3AccelTimeUnit.Name = "LblDsd3AccelTimeUnit"
        Me.LblDsd3AccelTimeUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDsd3AccelTimeUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblDsd3AccelTimeUnit.TabIndex = 242
        Me.LblDsd3AccelTimeUnit.Text = "[msec]"
        Me.LblDsd3AccelTimeUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDsd3StartSpeedUnit.BackColor = System.Drawing.Color.Black
        Me.LblDsd3StartSpeedUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDsd3StartSpeedUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDsd3StartSpeedUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDsd3StartSpeedUnit.Location = New System.Drawing.Point(182, 280)
        Me.LblDsd3StartSpeedUnit.Name = "LblDsd3StartSpeedUnit"
        Me.LblDsd3StartSpeedUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDsd3StartSpeedUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblDsd3StartSpeedUnit.TabIndex = 241
        Me.LblDsd3StartSpeedUnit.Text = "[pps]"
        Me.LblDsd3StartSpeedUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDsd2DriveSpeedUnit.BackColor = System.Drawing.Color.Black
        Me.LblDsd2DriveSpeedUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDsd2DriveSpeedUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDsd2DriveSpeedUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDsd2DriveSpeedUnit.Location = New System.Drawing.Point(182, 191)
        Me.LblDsd2DriveSpeedUnit.Name = "LblDsd2DriveSpeedUnit"
        Me.LblDsd2DriveSpeedUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDsd2DriveSpeedUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblDsd2DriveSpeedUnit.TabIndex = 240
        Me.LblDsd2DriveSpeedUnit.Text = "[pps]"
        Me.LblDsd2DriveSpeedUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDsd2DecelTimeUnit.BackColor = System.Drawing.Color.Black
        Me.LblDsd2DecelTimeUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDsd2DecelTimeUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDsd2DecelTimeUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDsd2DecelTimeUnit.Location = New System.Drawing.Point(182, 235)
        Me.LblDsd2DecelTimeUnit.Name = "LblDsd2DecelTimeUnit"
        Me.LblDsd2DecelTimeUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDsd2DecelTimeUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblDsd2DecelTimeUnit.TabIndex = 239
        Me.LblDsd2DecelTimeUnit.Text = "[msec]"
        Me.LblDsd2DecelTimeUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDsd2AccelTimeUnit.BackColor = System.Drawing.Color.Black
        Me.LblDsd2AccelTimeUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDsd2AccelTimeUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDsd2AccelTimeUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDsd2AccelTimeUnit.Location = New System.Drawing.Point(182, 213)
        Me.LblDsd2AccelTimeUnit.Name = "LblDsd2AccelTimeUnit"
        Me.LblDsd2AccelTimeUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDsd2AccelTimeUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblDsd2AccelTimeUnit.TabIndex = 238
        Me.LblDsd2AccelTimeUnit.Text = "[msec]"
        Me.LblDsd2AccelTimeUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDsd2StartSpeedUnit.BackColor = System.Drawing.Color.Black
        Me.LblDsd2StartSpeedUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDsd2StartSpeedUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDsd2StartSpeedUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDsd2StartSpeedUnit.Location = New System.Drawing.Point(182, 169)
        Me.LblDsd2StartSpeedUnit.Name = "LblDsd2StartSpeedUnit"
        Me.LblDsd2StartSpeedUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDsd2StartSpeedUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblDsd2StartSpeedUnit.TabIndex = 237
        Me.LblDsd2StartSpeedUnit.Text = "[pps]"
        Me.LblDsd2StartSpeedUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDsd1DriveSpeedUnit.BackColor = System.Drawing.Color.Black
        Me.LblDsd1DriveSpeedUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDsd1DriveSpeedUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDsd1DriveSpeedUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDsd1DriveSpeedUnit.Location = New System.Drawing.Point(182, 80)
        Me.LblDsd1DriveSpeedUnit.Name = "LblDsd1DriveSpeedUnit"
        Me.LblDsd1DriveSpeedUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDsd1DriveSpeedUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblDsd1DriveSpeedUnit.TabIndex = 236
        Me.LblDsd1DriveSpeedUnit.Text = "[pps]"
        Me.LblDsd1DriveSpeedUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDsd1DecelTimeUnit.BackColor = System.Drawing.Color.Black
        Me.LblDsd1DecelTimeUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDsd1DecelTimeUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDsd1DecelTimeUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDsd1DecelTimeUnit.Location = New System.Drawing.Point(182, 124)
        Me.LblDsd1DecelTimeUnit.Name = "LblDsd1DecelTimeUnit"
        Me.LblDsd1DecelTimeUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDsd1DecelTimeUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblDsd1DecelTimeUnit.TabIndex = 235
        Me.LblDsd1DecelTimeUnit.Text = "[msec]"
        Me.LblDsd1DecelTimeUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDsd1AccelTimeUnit.BackColor = System.Drawing.Color.Black
        Me.LblDsd1AccelTimeUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDsd1AccelTimeUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDsd1AccelTimeUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDsd1AccelTimeUnit.Location = New System.Drawing.Point(182, 102)
        Me.LblDsd1AccelTimeUnit.Name = "LblDsd1AccelTimeUnit"
        Me.LblDsd1AccelTimeUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDsd1AccelTimeUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblDsd1AccelTimeUnit.TabIndex = 234
        Me.LblDsd1AccelTimeUnit.Text = "[msec]"
        Me.LblDsd1AccelTimeUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDsd1StartSpeedUnit.BackColor = System.Drawing.Color.Black
        Me.LblDsd1StartSpeedUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDsd1StartSpeedUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDsd1StartSpeedUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDsd1StartSpeedUnit.Location = New System.Drawing.Point(182, 58)
        Me.LblDsd1StartSpeedUnit.Name = "LblDsd1StartSpeedUnit"
        Me.LblDsd1StartSpeedUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDsd1StartSpeedUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblDsd1StartSpeedUnit.TabIndex = 233
        Me.LblDsd1StartSpeedUnit.Text = "[pps]"
        Me.LblDsd1StartSpeedUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelSpeedY.BackColor = System.Drawing.Color.Black
        Me.LabelSpeedY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSpeedY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpeedY.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSpeedY.ForeColor = System.Drawing.Color.Lime
        Me.LabelSpeedY.Location = New System.Drawing.Point(336, 15)
        Me.LabelSpeedY.Name = "LabelSpeedY"
        Me.LabelSpeedY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpeedY.Size = New System.Drawing.Size(103, 20)
        Me.LabelSpeedY.TabIndex = 180
        Me.LabelSpeedY.Text = "Y"
        Me.LabelSpeedY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelSpeedX.BackColor = System.Drawing.Color.Black
        Me.LabelSpeedX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSpeedX.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpeedX.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSpeedX.ForeColor = System.Drawing.Color.Lime
        Me.LabelSpeedX.Location = New System.Drawing.Point(231, 15)
        Me.LabelSpeedX.Name = "LabelSpeedX"
        Me.LabelSpeedX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpeedX.Size = New System.Drawing.Size(103, 20)
        Me.LabelSpeedX.TabIndex = 181
        Me.LabelSpeedX.Text = "X"
        Me.LabelSpeedX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelSpdSpeed1Dummy.BackColor = System.Drawing.Color.Black
        Me.LabelSpdSpeed1Dummy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSpdSpeed1Dummy.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpdSpeed1Dummy.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSpdSpeed1Dummy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelSpdSpeed1Dummy.Location = New System.Drawing.Point(16, 36)
        Me.LabelSpdSpeed1Dummy.Name = "LabelSpdSpeed1Dummy"
        Me.LabelSpdSpeed1Dummy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpdSpeed1Dummy.Size = New System.Drawing.Size(57, 109)
        Me.LabelSpdSpeed1Dummy.TabIndex = 182
        Me.LabelSpdSpeed1Dummy.Text = "Speed 1"
        Me.LabelSpdSpeed1Dummy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelSpdSpeed1DecelerationTime.BackColor = System.Drawing.Color.Black
        Me.LabelSpdSpeed1DecelerationTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpdSpeed1DecelerationTime.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSpdSpeed1DecelerationTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelSpdSpeed1DecelerationTime.Location = New System.Drawing.Point(74, 124)
        Me.LabelSpdSpeed1DecelerationTime.Name = "LabelSpdSpeed1DecelerationTime"
        Me.LabelSpdSpeed1DecelerationTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpdSpeed1DecelerationTime.Size = New System.Drawing.Size(112, 20)
        Me.LabelSpdSpeed1DecelerationTime.TabIndex = 184
        Me.LabelSpdSpeed1DecelerationTime.Text = "Deceleration Time"
        Me.LabelSpdSpeed1DecelerationTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelSpdSpeed1Mode.BackColor = System.Drawing.Color.Black
        Me.LabelSpdSpeed1Mode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSpdSpeed1Mode.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpdSpeed1Mode.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSpdSpeed1Mode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelSpdSpeed1Mode.Location = New System.Drawing.Point(74, 36)
        Me.LabelSpdSpeed1Mode.Name = "LabelSpdSpeed1Mode"
        Me.LabelSpdSpeed1Mode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpdSpeed1Mode.Size = New System.Drawing.Size(156, 21)
        Me.LabelSpdSpeed1Mode.TabIndex = 185
        Me.LabelSpdSpeed1Mode.Text = "Mode"
        Me.LabelSpdSpeed1Mode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelSpdSpeed1StartSpeed.BackColor = System.Drawing.Color.Black
        Me.LabelSpdSpeed1StartSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpdSpeed1StartSpeed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSpdSpeed1StartSpeed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelSpdSpeed1StartSpeed.Location = New System.Drawing.Point(74, 58)
        Me.LabelSpdSpeed1StartSpeed.Name = "LabelSpdSpeed1StartSpeed"
        Me.LabelSpdSpeed1StartSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpdSpeed1StartSpeed.Size = New System.Drawing.Size(112, 20)
        Me.LabelSpdSpeed1StartSpeed.TabIndex = 186
        Me.LabelSpdSpeed1StartSpeed.Text = "Initial Speed"
        Me.LabelSpdSpeed1StartSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelSpdSpeed1DriveSpeed.BackColor = System.Drawing.Color.Black
        Me.LabelSpdSpeed1DriveSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpdSpeed1DriveSpeed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSpdSpeed1DriveSpeed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelSpdSpeed1DriveSpeed.Location = New System.Drawing.Point(74, 80)
        Me.LabelSpdSpeed1DriveSpeed.Name = "LabelSpdSpeed1DriveSpeed"
        Me.LabelSpdSpeed1DriveSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpdSpeed1DriveSpeed.Size = New System.Drawing.Size(112, 20)
        Me.LabelSpdSpeed1DriveSpeed.TabIndex = 187
        Me.LabelSpdSpeed1DriveSpeed.Text = "Drive Speed"
        Me.LabelSpdSpeed1DriveSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelSpdSpeed1AccelerationTime.BackColor = System.Drawing.Color.Black
        Me.LabelSpdSpeed1AccelerationTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpdSpeed1AccelerationTime.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSpdSpeed1AccelerationTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelSpdSpeed1AccelerationTime.Location = New System.Drawing.Point(74, 102)
        Me.LabelSpdSpeed1AccelerationTime.Name = "LabelSpdSpeed1AccelerationTime"
        Me.LabelSpdSpeed1AccelerationTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpdSpeed1AccelerationTime.Size = New System.Drawing.Size(112, 20)
        Me.LabelSpdSpeed1AccelerationTime.TabIndex = 188
        Me.LabelSpdSpeed1AccelerationTime.Text = "Acceleration Time"
        Me.LabelSpdSpeed1AccelerationTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelSpdSpeed2Dummy.BackColor = System.Drawing.Color.Black
        Me.LabelSpdSpeed2Dummy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSpdSpeed2Dummy.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpdSpeed2Dummy.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSpdSpeed2Dummy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelSpdSpeed2Dummy.Location = New System.Drawing.Point(16, 147)
        Me.LabelSpdSpeed2Dummy.Name = "LabelSpdSpeed2Dummy"
        Me.LabelSpdSpeed2Dummy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpdSpeed2Dummy.Size = New System.Drawing.Size(57, 109)
        Me.LabelSpdSpeed2Dummy.TabIndex = 189
        Me.LabelSpdSpeed2Dummy.Text = "Speed 2"
        Me.LabelSpdSpeed2Dummy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelSpdSpeed2DecelerationTime.BackColor = System.Drawing.Color.Black
        Me.LabelSpdSpeed2DecelerationTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpdSpeed2DecelerationTime.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSpdSpeed2DecelerationTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelSpdSpeed2DecelerationTime.Location = New System.Drawing.Point(74, 235)
        Me.LabelSpdSpeed2DecelerationTime.Name = "LabelSpdSpeed2DecelerationTime"
        Me.LabelSpdSpeed2DecelerationTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpdSpeed2DecelerationTime.Size = New System.Drawing.Size(112, 20)
        Me.LabelSpdSpeed2DecelerationTime.TabIndex = 191
        Me.LabelSpdSpeed2DecelerationTime.Text = "Deceleration Time"
        Me.LabelSpdSpeed2DecelerationTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelSpdSpeed2Mode.BackColor = System.Drawing.Color.Black
        Me.LabelSpdSpeed2Mode.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpdSpeed2Mode.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSpdSpeed2Mode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelSpdSpeed2Mode.Location = New System.Drawing.Point(74, 147)
        Me.LabelSpdSpeed2Mode.Name = "LabelSpdSpeed2Mode"
        Me.LabelSpdSpeed2Mode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpdSpeed2Mode.Size = New System.Drawing.Size(155, 20)
        Me.LabelSpdSpeed2Mode.TabIndex = 192
        Me.LabelSpdSpeed2Mode.Text = "Mode"
        Me.LabelSpdSpeed2Mode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelSpdSpeed2StartSpeed.BackColor = System.Drawing.Color.Black
        Me.LabelSpdSpeed2StartSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpdSpeed2StartSpeed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSpdSpeed2StartSpeed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelSpdSpeed2StartSpeed.Location = New System.Drawing.Point(74, 169)
        Me.LabelSpdSpeed2StartSpeed.Name = "LabelSpdSpeed2StartSpeed"
        Me.LabelSpdSpeed2StartSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpdSpeed2StartSpeed.Size = New System.Drawing.Size(112, 20)
        Me.LabelSpdSpeed2StartSpeed.TabIndex = 193
        Me.LabelSpdSpeed2StartSpeed.Text = "Initial Speed"
        Me.LabelSpdSpeed2StartSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelSpdSpeed2DriveSpeed.BackColor = System.Drawing.Color.Black
        Me.LabelSpdSpeed2DriveSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpdSpeed2DriveSpeed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSpdSpeed2DriveSpeed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelSpdSpeed2DriveSpeed.Location = New System.Drawing.Point(74, 191)
        Me.LabelSpdSpeed2DriveSpeed.Name = "LabelSpdSpeed2DriveSpeed"
        Me.LabelSpdSpeed2DriveSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpdSpeed2DriveSpeed.Size = New System.Drawing.Size(112, 20)
        Me.LabelSpdSpeed2DriveSpeed.TabIndex = 194
        Me.LabelSpdSpeed2DriveSpeed.Text = "Drive Speed"
        Me.LabelSpdSpeed2DriveSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelSpdSpeed2AccelerationTime.BackColor = System.Drawing.Color.Black
        Me.LabelSpdSpeed2AccelerationTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpdSpeed2AccelerationTime.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSpdSpeed2AccelerationTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelSpdSpeed2AccelerationTime.Location = New System.Drawing.Point(74, 213)
        Me.LabelSpdSpeed2AccelerationTime.Name = "LabelSpdSpeed2AccelerationTime"
        Me.LabelSpdSpeed2AccelerationTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpdSpeed2AccelerationTime.Size = New System.Drawing.Size(112, 20)
        Me.LabelSpdSpeed2AccelerationTime.TabIndex = 195
        Me.LabelSpdSpeed2AccelerationTime.Text = "Acceleration Time"
        Me.LabelSpdSpeed2AccelerationTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelSpdSpeed3Dummy.BackColor = System.Drawing.Color.Black
        Me.LabelSpdSpeed3Dummy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSpdSpeed3Dummy.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpdSpeed3Dummy.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSpdSpeed3Dummy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelSpdSpeed3Dummy.Location = New System.Drawing.Point(16, 258)
        Me.LabelSpdSpeed3Dummy.Name = "LabelSpdSpeed3Dummy"
        Me.LabelSpdSpeed3Dummy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpdSpeed3Dummy.Size = New System.Drawing.Size(57, 109)
        Me.LabelSpdSpeed3Dummy.TabIndex = 196
    End Sub
#End Region
End Class
