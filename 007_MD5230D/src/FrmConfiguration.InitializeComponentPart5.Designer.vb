Partial Class FrmConfiguration
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
		'
		'TxtPrmSoftwareLimitPlusY
		'
		Me.TxtPrmSoftwareLimitPlusY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPrmSoftwareLimitPlusY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPrmSoftwareLimitPlusY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtPrmSoftwareLimitPlusY.Location = New System.Drawing.Point(377, 103)
		Me.TxtPrmSoftwareLimitPlusY.MaxLength = 14
		Me.TxtPrmSoftwareLimitPlusY.Name = "TxtPrmSoftwareLimitPlusY"
		Me.TxtPrmSoftwareLimitPlusY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPrmSoftwareLimitPlusY.Size = New System.Drawing.Size(115, 21)
		Me.TxtPrmSoftwareLimitPlusY.TabIndex = 92
		Me.TxtPrmSoftwareLimitPlusY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtPrmSoftwareLimitMinusX
		'
		Me.TxtPrmSoftwareLimitMinusX.AcceptsReturn = True
		Me.TxtPrmSoftwareLimitMinusX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPrmSoftwareLimitMinusX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPrmSoftwareLimitMinusX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPrmSoftwareLimitMinusX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPrmSoftwareLimitMinusX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtPrmSoftwareLimitMinusX.Location = New System.Drawing.Point(197, 125)
		Me.TxtPrmSoftwareLimitMinusX.MaxLength = 20
		Me.TxtPrmSoftwareLimitMinusX.Name = "TxtPrmSoftwareLimitMinusX"
		Me.TxtPrmSoftwareLimitMinusX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPrmSoftwareLimitMinusX.Size = New System.Drawing.Size(115, 21)
		Me.TxtPrmSoftwareLimitMinusX.TabIndex = 93
		Me.TxtPrmSoftwareLimitMinusX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtPrmSoftwareLimitMinusY
		'
		Me.TxtPrmSoftwareLimitMinusY.AcceptsReturn = True
		Me.TxtPrmSoftwareLimitMinusY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPrmSoftwareLimitMinusY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPrmSoftwareLimitMinusY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPrmSoftwareLimitMinusY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPrmSoftwareLimitMinusY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtPrmSoftwareLimitMinusY.Location = New System.Drawing.Point(377, 125)
		Me.TxtPrmSoftwareLimitMinusY.MaxLength = 14
		Me.TxtPrmSoftwareLimitMinusY.Name = "TxtPrmSoftwareLimitMinusY"
		Me.TxtPrmSoftwareLimitMinusY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPrmSoftwareLimitMinusY.Size = New System.Drawing.Size(115, 21)
		Me.TxtPrmSoftwareLimitMinusY.TabIndex = 94
		Me.TxtPrmSoftwareLimitMinusY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtPrmEndPulseWidthX
		'
		Me.TxtPrmEndPulseWidthX.AcceptsReturn = True
		Me.TxtPrmEndPulseWidthX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPrmEndPulseWidthX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPrmEndPulseWidthX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPrmEndPulseWidthX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPrmEndPulseWidthX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtPrmEndPulseWidthX.Location = New System.Drawing.Point(197, 147)
		Me.TxtPrmEndPulseWidthX.MaxLength = 6
		Me.TxtPrmEndPulseWidthX.Name = "TxtPrmEndPulseWidthX"
		Me.TxtPrmEndPulseWidthX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPrmEndPulseWidthX.Size = New System.Drawing.Size(115, 21)
		Me.TxtPrmEndPulseWidthX.TabIndex = 95
		Me.TxtPrmEndPulseWidthX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtPrmEndPulseWidthY
		'
		Me.TxtPrmEndPulseWidthY.AcceptsReturn = True
		Me.TxtPrmEndPulseWidthY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPrmEndPulseWidthY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPrmEndPulseWidthY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPrmEndPulseWidthY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPrmEndPulseWidthY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtPrmEndPulseWidthY.Location = New System.Drawing.Point(377, 147)
		Me.TxtPrmEndPulseWidthY.MaxLength = 6
		Me.TxtPrmEndPulseWidthY.Name = "TxtPrmEndPulseWidthY"
		Me.TxtPrmEndPulseWidthY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPrmEndPulseWidthY.Size = New System.Drawing.Size(115, 21)
		Me.TxtPrmEndPulseWidthY.TabIndex = 96
		Me.TxtPrmEndPulseWidthY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtPrmPulseScaleNumerationX
		'
		Me.TxtPrmPulseScaleNumerationX.AcceptsReturn = True
		Me.TxtPrmPulseScaleNumerationX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPrmPulseScaleNumerationX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPrmPulseScaleNumerationX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPrmPulseScaleNumerationX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPrmPulseScaleNumerationX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtPrmPulseScaleNumerationX.Location = New System.Drawing.Point(197, 169)
		Me.TxtPrmPulseScaleNumerationX.MaxLength = 10
		Me.TxtPrmPulseScaleNumerationX.Name = "TxtPrmPulseScaleNumerationX"
		Me.TxtPrmPulseScaleNumerationX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPrmPulseScaleNumerationX.Size = New System.Drawing.Size(115, 21)
		Me.TxtPrmPulseScaleNumerationX.TabIndex = 97
		Me.TxtPrmPulseScaleNumerationX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtPrmPulseScaleNumerationY
		'
		Me.TxtPrmPulseScaleNumerationY.AcceptsReturn = True
		Me.TxtPrmPulseScaleNumerationY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPrmPulseScaleNumerationY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPrmPulseScaleNumerationY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPrmPulseScaleNumerationY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPrmPulseScaleNumerationY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtPrmPulseScaleNumerationY.Location = New System.Drawing.Point(377, 169)
		Me.TxtPrmPulseScaleNumerationY.MaxLength = 10
		Me.TxtPrmPulseScaleNumerationY.Name = "TxtPrmPulseScaleNumerationY"
		Me.TxtPrmPulseScaleNumerationY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPrmPulseScaleNumerationY.Size = New System.Drawing.Size(115, 21)
		Me.TxtPrmPulseScaleNumerationY.TabIndex = 98
		Me.TxtPrmPulseScaleNumerationY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtPrmPulseScaleDenominationX
		'
		Me.TxtPrmPulseScaleDenominationX.AcceptsReturn = True
		Me.TxtPrmPulseScaleDenominationX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPrmPulseScaleDenominationX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPrmPulseScaleDenominationX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPrmPulseScaleDenominationX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPrmPulseScaleDenominationX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtPrmPulseScaleDenominationX.Location = New System.Drawing.Point(197, 191)
		Me.TxtPrmPulseScaleDenominationX.MaxLength = 10
		Me.TxtPrmPulseScaleDenominationX.Name = "TxtPrmPulseScaleDenominationX"
		Me.TxtPrmPulseScaleDenominationX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPrmPulseScaleDenominationX.Size = New System.Drawing.Size(115, 21)
		Me.TxtPrmPulseScaleDenominationX.TabIndex = 99
		Me.TxtPrmPulseScaleDenominationX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtPrmPulseScaleDenominationY
		'
		Me.TxtPrmPulseScaleDenominationY.AcceptsReturn = True
		Me.TxtPrmPulseScaleDenominationY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPrmPulseScaleDenominationY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPrmPulseScaleDenominationY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPrmPulseScaleDenominationY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPrmPulseScaleDenominationY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtPrmPulseScaleDenominationY.Location = New System.Drawing.Point(377, 191)
		Me.TxtPrmPulseScaleDenominationY.MaxLength = 10
		Me.TxtPrmPulseScaleDenominationY.Name = "TxtPrmPulseScaleDenominationY"
		Me.TxtPrmPulseScaleDenominationY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPrmPulseScaleDenominationY.Size = New System.Drawing.Size(115, 21)
		Me.TxtPrmPulseScaleDenominationY.TabIndex = 100
		Me.TxtPrmPulseScaleDenominationY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'GbxPrmGuide
		'
		Me.GbxPrmGuide.BackColor = System.Drawing.SystemColors.Control
		Me.GbxPrmGuide.Controls.Add(Me.LblRangeParameter)
		Me.GbxPrmGuide.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GbxPrmGuide.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GbxPrmGuide.Location = New System.Drawing.Point(559, 23)
		Me.GbxPrmGuide.Name = "GbxPrmGuide"
		Me.GbxPrmGuide.Padding = New System.Windows.Forms.Padding(0)
		Me.GbxPrmGuide.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GbxPrmGuide.Size = New System.Drawing.Size(177, 63)
		Me.GbxPrmGuide.TabIndex = 236
		Me.GbxPrmGuide.TabStop = False
		Me.GbxPrmGuide.Text = "Range of Value"
		Me.GbxPrmGuide.Visible = False
		'
		'LblRangeParameter
		'
		Me.LblRangeParameter.BackColor = System.Drawing.SystemColors.Control
		Me.LblRangeParameter.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblRangeParameter.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblRangeParameter.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblRangeParameter.Location = New System.Drawing.Point(5, 14)
		Me.LblRangeParameter.Name = "LblRangeParameter"
		Me.LblRangeParameter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblRangeParameter.Size = New System.Drawing.Size(167, 42)
		Me.LblRangeParameter.TabIndex = 240
		Me.LblRangeParameter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'TxtPrmEncoderScaleNumerationY
		'
		Me.TxtPrmEncoderScaleNumerationY.AcceptsReturn = True
		Me.TxtPrmEncoderScaleNumerationY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPrmEncoderScaleNumerationY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPrmEncoderScaleNumerationY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPrmEncoderScaleNumerationY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPrmEncoderScaleNumerationY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtPrmEncoderScaleNumerationY.Location = New System.Drawing.Point(377, 213)
		Me.TxtPrmEncoderScaleNumerationY.MaxLength = 6
		Me.TxtPrmEncoderScaleNumerationY.Name = "TxtPrmEncoderScaleNumerationY"
		Me.TxtPrmEncoderScaleNumerationY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPrmEncoderScaleNumerationY.Size = New System.Drawing.Size(115, 21)
		Me.TxtPrmEncoderScaleNumerationY.TabIndex = 102
		Me.TxtPrmEncoderScaleNumerationY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtPrmEncoderScaleNumerationX
		'
		Me.TxtPrmEncoderScaleNumerationX.AcceptsReturn = True
		Me.TxtPrmEncoderScaleNumerationX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPrmEncoderScaleNumerationX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPrmEncoderScaleNumerationX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPrmEncoderScaleNumerationX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPrmEncoderScaleNumerationX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtPrmEncoderScaleNumerationX.Location = New System.Drawing.Point(197, 213)
		Me.TxtPrmEncoderScaleNumerationX.MaxLength = 6
		Me.TxtPrmEncoderScaleNumerationX.Name = "TxtPrmEncoderScaleNumerationX"
		Me.TxtPrmEncoderScaleNumerationX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPrmEncoderScaleNumerationX.Size = New System.Drawing.Size(115, 21)
		Me.TxtPrmEncoderScaleNumerationX.TabIndex = 101
		Me.TxtPrmEncoderScaleNumerationX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtPrmEncoderScaleDenominationY
		'
		Me.TxtPrmEncoderScaleDenominationY.AcceptsReturn = True
		Me.TxtPrmEncoderScaleDenominationY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPrmEncoderScaleDenominationY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPrmEncoderScaleDenominationY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPrmEncoderScaleDenominationY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPrmEncoderScaleDenominationY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtPrmEncoderScaleDenominationY.Location = New System.Drawing.Point(377, 235)
		Me.TxtPrmEncoderScaleDenominationY.MaxLength = 6
		Me.TxtPrmEncoderScaleDenominationY.Name = "TxtPrmEncoderScaleDenominationY"
		Me.TxtPrmEncoderScaleDenominationY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPrmEncoderScaleDenominationY.Size = New System.Drawing.Size(115, 21)
		Me.TxtPrmEncoderScaleDenominationY.TabIndex = 104
		Me.TxtPrmEncoderScaleDenominationY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtPrmEncoderScaleDenominationX
		'
		Me.TxtPrmEncoderScaleDenominationX.AcceptsReturn = True
		Me.TxtPrmEncoderScaleDenominationX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPrmEncoderScaleDenominationX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPrmEncoderScaleDenominationX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPrmEncoderScaleDenominationX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPrmEncoderScaleDenominationX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtPrmEncoderScaleDenominationX.Location = New System.Drawing.Point(197, 235)
		Me.TxtPrmEncoderScaleDenominationX.MaxLength = 6
		Me.TxtPrmEncoderScaleDenominationX.Name = "TxtPrmEncoderScaleDenominationX"
		Me.TxtPrmEncoderScaleDenominationX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPrmEncoderScaleDenominationX.Size = New System.Drawing.Size(115, 21)
		Me.TxtPrmEncoderScaleDenominationX.TabIndex = 103
		Me.TxtPrmEncoderScaleDenominationX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtPrmStepOutDifferentialY
		'
		Me.TxtPrmStepOutDifferentialY.AcceptsReturn = True
		Me.TxtPrmStepOutDifferentialY.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPrmStepOutDifferentialY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPrmStepOutDifferentialY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPrmStepOutDifferentialY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPrmStepOutDifferentialY.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtPrmStepOutDifferentialY.Location = New System.Drawing.Point(377, 257)
		Me.TxtPrmStepOutDifferentialY.MaxLength = 6
		Me.TxtPrmStepOutDifferentialY.Name = "TxtPrmStepOutDifferentialY"
		Me.TxtPrmStepOutDifferentialY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPrmStepOutDifferentialY.Size = New System.Drawing.Size(115, 21)
		Me.TxtPrmStepOutDifferentialY.TabIndex = 106
		Me.TxtPrmStepOutDifferentialY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtPrmStepOutDifferentialX
		'
		Me.TxtPrmStepOutDifferentialX.AcceptsReturn = True
		Me.TxtPrmStepOutDifferentialX.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPrmStepOutDifferentialX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPrmStepOutDifferentialX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPrmStepOutDifferentialX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPrmStepOutDifferentialX.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.TxtPrmStepOutDifferentialX.Location = New System.Drawing.Point(197, 257)
		Me.TxtPrmStepOutDifferentialX.MaxLength = 6
		Me.TxtPrmStepOutDifferentialX.Name = "TxtPrmStepOutDifferentialX"
		Me.TxtPrmStepOutDifferentialX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPrmStepOutDifferentialX.Size = New System.Drawing.Size(115, 21)
		Me.TxtPrmStepOutDifferentialX.TabIndex = 105
		Me.TxtPrmStepOutDifferentialX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_SSTabConfig_TabPage3
		'
		Me._SSTabConfig_TabPage3.BackColor = System.Drawing.SystemColors.Control
		Me._SSTabConfig_TabPage3.Controls.Add(Me.GbxInformationHom)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.LabelSenserSignal)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.LabelHomeSearchModeX)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.LabelHomeSearchModeY)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.LabelHomeSignalLevel)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.LabelZSignalLevel)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.LabelStep1Enable)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.LabelStep1Direction)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.LabelStep2Enable)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.LabelStep2Direction)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.LabelStep3Enable)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.LabelStep3Direction)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.Label1Step4Enable)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.LabelPositionClear)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomSenserSignalX)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomSenserSignalY)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomHomeSignalLevelX)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomHomeSignalLevelY)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomZSignalLevelX)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomZSignalLevelY)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomStep1EnableX)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomStep1EnableY)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomStep1DirectionX)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomStep1DirectionY)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomStep2EnableX)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomStep2EnableY)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomStep2DirectionX)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomStep2DirectionY)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomStep3EnableX)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomStep3EnableY)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomStep3DirectionX)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomStep3DirectionY)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomStep4EnableX)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomStep4EnableY)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomPositionClearX)
		Me._SSTabConfig_TabPage3.Controls.Add(Me.CmbHomPositionClearY)
		Me._SSTabConfig_TabPage3.Location = New System.Drawing.Point(4, 22)
		Me._SSTabConfig_TabPage3.Name = "_SSTabConfig_TabPage3"
		Me._SSTabConfig_TabPage3.Size = New System.Drawing.Size(752, 490)
		Me._SSTabConfig_TabPage3.TabIndex = 3
		Me._SSTabConfig_TabPage3.Text = "Home Search Mode"
		'
		'GbxInformationHom
		'
		Me.GbxInformationHom.Controls.Add(Me.LblHomInformation)
		Me.GbxInformationHom.Location = New System.Drawing.Point(13, 297)
		Me.GbxInformationHom.Name = "GbxInformationHom"
		Me.GbxInformationHom.Size = New System.Drawing.Size(649, 45)
		Me.GbxInformationHom.TabIndex = 263
		Me.GbxInformationHom.TabStop = False
		'
		'LblHomInformation
		'
		Me.LblHomInformation.AutoSize = True
		Me.LblHomInformation.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblHomInformation.Location = New System.Drawing.Point(7, 17)
		Me.LblHomInformation.Name = "LblHomInformation"
		Me.LblHomInformation.Size = New System.Drawing.Size(514, 14)
		Me.LblHomInformation.TabIndex = 263
		Me.LblHomInformation.Text = """Home Search Low Speed"" and ""Home Search Offset"" are on the parameter tab."
		'
		'LabelSenserSignal
		'
		Me.LabelSenserSignal.BackColor = System.Drawing.Color.Black
		Me.LabelSenserSignal.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelSenserSignal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelSenserSignal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelSenserSignal.Location = New System.Drawing.Point(16, 37)
		Me.LabelSenserSignal.Name = "LabelSenserSignal"
		Me.LabelSenserSignal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelSenserSignal.Size = New System.Drawing.Size(235, 20)
		Me.LabelSenserSignal.TabIndex = 166
		Me.LabelSenserSignal.Text = "Sensor Signal"
		Me.LabelSenserSignal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelHomeSearchModeX
		'
		Me.LabelHomeSearchModeX.BackColor = System.Drawing.Color.Black
		Me.LabelHomeSearchModeX.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelHomeSearchModeX.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelHomeSearchModeX.ForeColor = System.Drawing.Color.Lime
		Me.LabelHomeSearchModeX.Location = New System.Drawing.Point(253, 15)
		Me.LabelHomeSearchModeX.Name = "LabelHomeSearchModeX"
		Me.LabelHomeSearchModeX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelHomeSearchModeX.Size = New System.Drawing.Size(103, 20)
		Me.LabelHomeSearchModeX.TabIndex = 167
		Me.LabelHomeSearchModeX.Text = "X"
		Me.LabelHomeSearchModeX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'LabelHomeSearchModeY
		'
		Me.LabelHomeSearchModeY.BackColor = System.Drawing.Color.Black
		Me.LabelHomeSearchModeY.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelHomeSearchModeY.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelHomeSearchModeY.ForeColor = System.Drawing.Color.Lime
		Me.LabelHomeSearchModeY.Location = New System.Drawing.Point(358, 15)
		Me.LabelHomeSearchModeY.Name = "LabelHomeSearchModeY"
		Me.LabelHomeSearchModeY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelHomeSearchModeY.Size = New System.Drawing.Size(103, 20)
		Me.LabelHomeSearchModeY.TabIndex = 168
		Me.LabelHomeSearchModeY.Text = "Y"
		Me.LabelHomeSearchModeY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'LabelHomeSignalLevel
		'
		Me.LabelHomeSignalLevel.BackColor = System.Drawing.Color.Black
		Me.LabelHomeSignalLevel.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelHomeSignalLevel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelHomeSignalLevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelHomeSignalLevel.Location = New System.Drawing.Point(16, 59)
		Me.LabelHomeSignalLevel.Name = "LabelHomeSignalLevel"
		Me.LabelHomeSignalLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelHomeSignalLevel.Size = New System.Drawing.Size(235, 20)
		Me.LabelHomeSignalLevel.TabIndex = 169
		Me.LabelHomeSignalLevel.Text = "Home Signal Level"
		Me.LabelHomeSignalLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelZSignalLevel
		'
		Me.LabelZSignalLevel.BackColor = System.Drawing.Color.Black
		Me.LabelZSignalLevel.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelZSignalLevel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelZSignalLevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelZSignalLevel.Location = New System.Drawing.Point(16, 81)
		Me.LabelZSignalLevel.Name = "LabelZSignalLevel"
		Me.LabelZSignalLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelZSignalLevel.Size = New System.Drawing.Size(235, 20)
		Me.LabelZSignalLevel.TabIndex = 170
		Me.LabelZSignalLevel.Text = "Z Signal Level"
		Me.LabelZSignalLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelStep1Enable
		'
		Me.LabelStep1Enable.BackColor = System.Drawing.Color.Black
		Me.LabelStep1Enable.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelStep1Enable.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelStep1Enable.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelStep1Enable.Location = New System.Drawing.Point(16, 103)
		Me.LabelStep1Enable.Name = "LabelStep1Enable"
		Me.LabelStep1Enable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelStep1Enable.Size = New System.Drawing.Size(235, 20)
		Me.LabelStep1Enable.TabIndex = 171
		Me.LabelStep1Enable.Text = "Step1 Enable (High Speed Search)"
		Me.LabelStep1Enable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelStep1Direction
		'
		Me.LabelStep1Direction.BackColor = System.Drawing.Color.Black
		Me.LabelStep1Direction.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelStep1Direction.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelStep1Direction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelStep1Direction.Location = New System.Drawing.Point(16, 125)
		Me.LabelStep1Direction.Name = "LabelStep1Direction"
		Me.LabelStep1Direction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelStep1Direction.Size = New System.Drawing.Size(235, 20)
		Me.LabelStep1Direction.TabIndex = 172
		Me.LabelStep1Direction.Text = "Step1 Direction"
		Me.LabelStep1Direction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelStep2Enable
		'
		Me.LabelStep2Enable.BackColor = System.Drawing.Color.Black
		Me.LabelStep2Enable.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelStep2Enable.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelStep2Enable.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelStep2Enable.Location = New System.Drawing.Point(16, 147)
		Me.LabelStep2Enable.Name = "LabelStep2Enable"
		Me.LabelStep2Enable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelStep2Enable.Size = New System.Drawing.Size(235, 20)
		Me.LabelStep2Enable.TabIndex = 173
		Me.LabelStep2Enable.Text = "Step2 Enable (Fine Search)"
		Me.LabelStep2Enable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelStep2Direction
		'
		Me.LabelStep2Direction.BackColor = System.Drawing.Color.Black
		Me.LabelStep2Direction.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelStep2Direction.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelStep2Direction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelStep2Direction.Location = New System.Drawing.Point(16, 169)
		Me.LabelStep2Direction.Name = "LabelStep2Direction"
		Me.LabelStep2Direction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelStep2Direction.Size = New System.Drawing.Size(235, 20)
		Me.LabelStep2Direction.TabIndex = 174
		Me.LabelStep2Direction.Text = "Step2 Direction"
		Me.LabelStep2Direction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelStep3Enable
		'
		Me.LabelStep3Enable.BackColor = System.Drawing.Color.Black
		Me.LabelStep3Enable.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelStep3Enable.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelStep3Enable.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelStep3Enable.Location = New System.Drawing.Point(16, 191)
		Me.LabelStep3Enable.Name = "LabelStep3Enable"
		Me.LabelStep3Enable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelStep3Enable.Size = New System.Drawing.Size(235, 20)
		Me.LabelStep3Enable.TabIndex = 175
		Me.LabelStep3Enable.Text = "Step3 Enable (Encoder Z  Search)"
		Me.LabelStep3Enable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelStep3Direction
		'
		Me.LabelStep3Direction.BackColor = System.Drawing.Color.Black
		Me.LabelStep3Direction.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelStep3Direction.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelStep3Direction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelStep3Direction.Location = New System.Drawing.Point(16, 213)
		Me.LabelStep3Direction.Name = "LabelStep3Direction"
		Me.LabelStep3Direction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelStep3Direction.Size = New System.Drawing.Size(235, 20)
		Me.LabelStep3Direction.TabIndex = 176
		Me.LabelStep3Direction.Text = "Step3 Direction"
		Me.LabelStep3Direction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label1Step4Enable
		'
		Me.Label1Step4Enable.BackColor = System.Drawing.Color.Black
		Me.Label1Step4Enable.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1Step4Enable.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1Step4Enable.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label1Step4Enable.Location = New System.Drawing.Point(16, 235)
		Me.Label1Step4Enable.Name = "Label1Step4Enable"
		Me.Label1Step4Enable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1Step4Enable.Size = New System.Drawing.Size(235, 20)
		Me.Label1Step4Enable.TabIndex = 177
		Me.Label1Step4Enable.Text = "Step4 Enable (Offset Move)"
		Me.Label1Step4Enable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelPositionClear
		'
		Me.LabelPositionClear.BackColor = System.Drawing.Color.Black
		Me.LabelPositionClear.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelPositionClear.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelPositionClear.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelPositionClear.Location = New System.Drawing.Point(16, 257)
		Me.LabelPositionClear.Name = "LabelPositionClear"
		Me.LabelPositionClear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelPositionClear.Size = New System.Drawing.Size(235, 20)
		Me.LabelPositionClear.TabIndex = 179
		Me.LabelPositionClear.Text = "Position Clear"
		Me.LabelPositionClear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'CmbHomSenserSignalX
		'
		Me.CmbHomSenserSignalX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomSenserSignalX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomSenserSignalX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomSenserSignalX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomSenserSignalX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomSenserSignalX.Location = New System.Drawing.Point(253, 37)
		Me.CmbHomSenserSignalX.Name = "CmbHomSenserSignalX"
		Me.CmbHomSenserSignalX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomSenserSignalX.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomSenserSignalX.TabIndex = 111
		'
		'CmbHomSenserSignalY
		'
		Me.CmbHomSenserSignalY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomSenserSignalY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomSenserSignalY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomSenserSignalY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomSenserSignalY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomSenserSignalY.Location = New System.Drawing.Point(358, 37)
		Me.CmbHomSenserSignalY.Name = "CmbHomSenserSignalY"
		Me.CmbHomSenserSignalY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomSenserSignalY.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomSenserSignalY.TabIndex = 112
		'
		'CmbHomHomeSignalLevelX
		'
		Me.CmbHomHomeSignalLevelX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomHomeSignalLevelX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomHomeSignalLevelX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomHomeSignalLevelX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomHomeSignalLevelX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomHomeSignalLevelX.Location = New System.Drawing.Point(253, 59)
		Me.CmbHomHomeSignalLevelX.Name = "CmbHomHomeSignalLevelX"
		Me.CmbHomHomeSignalLevelX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomHomeSignalLevelX.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomHomeSignalLevelX.TabIndex = 113
		'
		'CmbHomHomeSignalLevelY
		'
		Me.CmbHomHomeSignalLevelY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomHomeSignalLevelY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomHomeSignalLevelY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomHomeSignalLevelY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomHomeSignalLevelY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomHomeSignalLevelY.Location = New System.Drawing.Point(358, 59)
		Me.CmbHomHomeSignalLevelY.Name = "CmbHomHomeSignalLevelY"
		Me.CmbHomHomeSignalLevelY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomHomeSignalLevelY.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomHomeSignalLevelY.TabIndex = 114
		'
		'CmbHomZSignalLevelX
		'
		Me.CmbHomZSignalLevelX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomZSignalLevelX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomZSignalLevelX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomZSignalLevelX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomZSignalLevelX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomZSignalLevelX.Location = New System.Drawing.Point(253, 81)
		Me.CmbHomZSignalLevelX.Name = "CmbHomZSignalLevelX"
		Me.CmbHomZSignalLevelX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomZSignalLevelX.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomZSignalLevelX.TabIndex = 115
		'
		'CmbHomZSignalLevelY
		'
		Me.CmbHomZSignalLevelY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomZSignalLevelY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomZSignalLevelY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomZSignalLevelY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomZSignalLevelY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomZSignalLevelY.Location = New System.Drawing.Point(358, 81)
		Me.CmbHomZSignalLevelY.Name = "CmbHomZSignalLevelY"
		Me.CmbHomZSignalLevelY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomZSignalLevelY.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomZSignalLevelY.TabIndex = 116
		'
		'CmbHomStep1EnableX
		'
		Me.CmbHomStep1EnableX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomStep1EnableX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomStep1EnableX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomStep1EnableX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomStep1EnableX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomStep1EnableX.Location = New System.Drawing.Point(253, 103)
		Me.CmbHomStep1EnableX.Name = "CmbHomStep1EnableX"
		Me.CmbHomStep1EnableX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomStep1EnableX.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomStep1EnableX.TabIndex = 117
		'
		'CmbHomStep1EnableY
		'
		Me.CmbHomStep1EnableY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomStep1EnableY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomStep1EnableY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomStep1EnableY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomStep1EnableY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomStep1EnableY.Location = New System.Drawing.Point(358, 103)
		Me.CmbHomStep1EnableY.Name = "CmbHomStep1EnableY"
		Me.CmbHomStep1EnableY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomStep1EnableY.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomStep1EnableY.TabIndex = 118
		'
		'CmbHomStep1DirectionX
		'
		Me.CmbHomStep1DirectionX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomStep1DirectionX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomStep1DirectionX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomStep1DirectionX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomStep1DirectionX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomStep1DirectionX.Location = New System.Drawing.Point(253, 125)
		Me.CmbHomStep1DirectionX.Name = "CmbHomStep1DirectionX"
		Me.CmbHomStep1DirectionX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomStep1DirectionX.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomStep1DirectionX.TabIndex = 119
		'
		'CmbHomStep1DirectionY
		'
		Me.CmbHomStep1DirectionY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomStep1DirectionY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomStep1DirectionY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomStep1DirectionY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomStep1DirectionY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomStep1DirectionY.Location = New System.Drawing.Point(358, 125)
		Me.CmbHomStep1DirectionY.Name = "CmbHomStep1DirectionY"
		Me.CmbHomStep1DirectionY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomStep1DirectionY.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomStep1DirectionY.TabIndex = 120
		'
		'CmbHomStep2EnableX
		'
		Me.CmbHomStep2EnableX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomStep2EnableX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomStep2EnableX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomStep2EnableX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomStep2EnableX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomStep2EnableX.Location = New System.Drawing.Point(253, 147)
		Me.CmbHomStep2EnableX.Name = "CmbHomStep2EnableX"
		Me.CmbHomStep2EnableX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomStep2EnableX.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomStep2EnableX.TabIndex = 121
		'
		'CmbHomStep2EnableY
		'
		Me.CmbHomStep2EnableY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomStep2EnableY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomStep2EnableY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomStep2EnableY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomStep2EnableY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomStep2EnableY.Location = New System.Drawing.Point(358, 147)
		Me.CmbHomStep2EnableY.Name = "CmbHomStep2EnableY"
		Me.CmbHomStep2EnableY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomStep2EnableY.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomStep2EnableY.TabIndex = 122
		'
		'CmbHomStep2DirectionX
		'
		Me.CmbHomStep2DirectionX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomStep2DirectionX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomStep2DirectionX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomStep2DirectionX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomStep2DirectionX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomStep2DirectionX.Location = New System.Drawing.Point(253, 169)
		Me.CmbHomStep2DirectionX.Name = "CmbHomStep2DirectionX"
		Me.CmbHomStep2DirectionX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomStep2DirectionX.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomStep2DirectionX.TabIndex = 123
		'
		'CmbHomStep2DirectionY
		'
		Me.CmbHomStep2DirectionY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomStep2DirectionY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomStep2DirectionY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomStep2DirectionY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomStep2DirectionY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomStep2DirectionY.Location = New System.Drawing.Point(358, 169)
		Me.CmbHomStep2DirectionY.Name = "CmbHomStep2DirectionY"
		Me.CmbHomStep2DirectionY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomStep2DirectionY.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomStep2DirectionY.TabIndex = 124
		'
		'CmbHomStep3EnableX
		'
		Me.CmbHomStep3EnableX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomStep3EnableX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomStep3EnableX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomStep3EnableX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomStep3EnableX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomStep3EnableX.Location = New System.Drawing.Point(253, 191)
		Me.CmbHomStep3EnableX.Name = "CmbHomStep3EnableX"
		Me.CmbHomStep3EnableX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomStep3EnableX.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomStep3EnableX.TabIndex = 125
		'
		'CmbHomStep3EnableY
		'
		Me.CmbHomStep3EnableY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomStep3EnableY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomStep3EnableY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomStep3EnableY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomStep3EnableY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomStep3EnableY.Location = New System.Drawing.Point(358, 191)
		Me.CmbHomStep3EnableY.Name = "CmbHomStep3EnableY"
		Me.CmbHomStep3EnableY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomStep3EnableY.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomStep3EnableY.TabIndex = 126
		'
		'CmbHomStep3DirectionX
		'
		Me.CmbHomStep3DirectionX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomStep3DirectionX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomStep3DirectionX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomStep3DirectionX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomStep3DirectionX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomStep3DirectionX.Location = New System.Drawing.Point(253, 213)
		Me.CmbHomStep3DirectionX.Name = "CmbHomStep3DirectionX"
		Me.CmbHomStep3DirectionX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomStep3DirectionX.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomStep3DirectionX.TabIndex = 127
		'
		'CmbHomStep3DirectionY
		'
		Me.CmbHomStep3DirectionY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomStep3DirectionY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomStep3DirectionY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomStep3DirectionY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomStep3DirectionY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomStep3DirectionY.Location = New System.Drawing.Point(358, 213)
		Me.CmbHomStep3DirectionY.Name = "CmbHomStep3DirectionY"
		Me.CmbHomStep3DirectionY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbHomStep3DirectionY.Size = New System.Drawing.Size(104, 21)
		Me.CmbHomStep3DirectionY.TabIndex = 128
		'
		'CmbHomStep4EnableX
		'
		Me.CmbHomStep4EnableX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbHomStep4EnableX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbHomStep4EnableX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbHomStep4EnableX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbHomStep4EnableX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbHomStep4EnableX.Location = New System.Drawing.Point(253, 235)
		Me.CmbHomStep4EnableX.Name = "CmbHomStep4EnableX"
		Me.CmbHomStep4EnableX.RightToLeft = System.Windows.Forms.RightToLeft.No
	End Sub
#End Region 
End Class
