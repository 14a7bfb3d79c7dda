Partial Class FrmConfiguration
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナーで生成されたコード"

	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。
	'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'GbxDsdGuide
        '
        Me.GbxDsdGuide.Name = "GbxDsdGuide"
        Me.GbxDsdGuide.Padding = New System.Windows.Forms.Padding(0)
        Me.GbxDsdGuide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GbxDsdGuide.Size = New System.Drawing.Size(169, 62)
        Me.GbxDsdGuide.TabIndex = 232
        Me.GbxDsdGuide.TabStop = False
        Me.GbxDsdGuide.Text = "Range of Value"
        Me.GbxDsdGuide.Visible = False
        '
        'LblRangeSpeed
        '
        Me.LblRangeSpeed.BackColor = System.Drawing.SystemColors.Control
        Me.LblRangeSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblRangeSpeed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRangeSpeed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblRangeSpeed.Location = New System.Drawing.Point(3, 20)
        Me.LblRangeSpeed.Name = "LblRangeSpeed"
        Me.LblRangeSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblRangeSpeed.Size = New System.Drawing.Size(163, 31)
        Me.LblRangeSpeed.TabIndex = 235
        Me.LblRangeSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicSpeedMode
        '
        Me.PicSpeedMode.BackColor = System.Drawing.SystemColors.Control
        Me.PicSpeedMode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicSpeedMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicSpeedMode.ErrorImage = Nothing
        Me.PicSpeedMode.InitialImage = Nothing
        Me.PicSpeedMode.Location = New System.Drawing.Point(448, 37)
        Me.PicSpeedMode.Name = "PicSpeedMode"
        Me.PicSpeedMode.Size = New System.Drawing.Size(256, 147)
        Me.PicSpeedMode.TabIndex = 210
        Me.PicSpeedMode.TabStop = False
        Me.PicSpeedMode.Visible = False
        '
        '_SSTabConfig_TabPage2
        '
        Me._SSTabConfig_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me._SSTabConfig_TabPage2.Controls.Add(Me.Btn_PulseScaleCalculation)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.Btn_EncoderScaleCalculation)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LblPrmSoftwareLimitMinusUnitY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LblPrmSoftwareLimitPlusUnitY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelHomeSearchLowSpeedUnitY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelParEndPulseWidth_UnitY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelParPostTimer3_UnitY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelParPostTimer2_UnitY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelParPostTimer1_UnitY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LblPrmHomeSearchOffsetUnitY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelHomeSearchLowSpeedUnit)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.GbxInformationPrm)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.Label14)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LblPrmHomeSearchOffsetUnit)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LblPrmSoftwareLimitMinusUnit)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LblPrmSoftwareLimitPlusUnit)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.Label10)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.Label9)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.Label8)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelHomeSearchLowSpeed)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmHomeSearchLowSpeedY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmHomeSearchLowSpeedX)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelParY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelParX)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelParPostTimer1)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelParPostTimer2)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelParPostTimer3)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelParHomeSearchOffset)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelParSoftwareLimitPlus)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelParSoftwareLimitMinus)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelParEndPulseWidth)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelParPulseScaleNumeration)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelParPulseScaleDenomition)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelEncoderScaleNumeration)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelEncoderScaleDenomination)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.LabelStepOutDifferential)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmPostTimer1X)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmPostTimer1Y)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmPostTimer2X)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmPostTimer2Y)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmPostTimer3X)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmPostTimer3Y)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmHomeSearchOffsetX)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmHomeSearchOffsetY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmSoftwareLimitPlusX)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmSoftwareLimitPlusY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmSoftwareLimitMinusX)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmSoftwareLimitMinusY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmEndPulseWidthX)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmEndPulseWidthY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmPulseScaleNumerationX)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmPulseScaleNumerationY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmPulseScaleDenominationX)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmPulseScaleDenominationY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.GbxPrmGuide)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmEncoderScaleNumerationY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmEncoderScaleNumerationX)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmEncoderScaleDenominationY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmEncoderScaleDenominationX)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmStepOutDifferentialY)
        Me._SSTabConfig_TabPage2.Controls.Add(Me.TxtPrmStepOutDifferentialX)
        Me._SSTabConfig_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._SSTabConfig_TabPage2.Name = "_SSTabConfig_TabPage2"
        Me._SSTabConfig_TabPage2.Size = New System.Drawing.Size(752, 490)
        Me._SSTabConfig_TabPage2.TabIndex = 2
        Me._SSTabConfig_TabPage2.Text = "Parameter"
        '
        'Btn_PulseScaleCalculation
        '
        Me.Btn_PulseScaleCalculation.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_PulseScaleCalculation.Location = New System.Drawing.Point(499, 177)
        Me.Btn_PulseScaleCalculation.Name = "Btn_PulseScaleCalculation"
        Me.Btn_PulseScaleCalculation.Size = New System.Drawing.Size(200, 28)
        Me.Btn_PulseScaleCalculation.TabIndex = 1
        Me.Btn_PulseScaleCalculation.Text = "  Pulse scale calculation tool"
        Me.Btn_PulseScaleCalculation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_PulseScaleCalculation.UseVisualStyleBackColor = True
        '
        'Btn_EncoderScaleCalculation
        '
        Me.Btn_EncoderScaleCalculation.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Btn_EncoderScaleCalculation.Location = New System.Drawing.Point(499, 222)
        Me.Btn_EncoderScaleCalculation.Name = "Btn_EncoderScaleCalculation"
        Me.Btn_EncoderScaleCalculation.Size = New System.Drawing.Size(200, 28)
        Me.Btn_EncoderScaleCalculation.TabIndex = 283
        Me.Btn_EncoderScaleCalculation.Text = "  Encoder scale calculation tool"
        Me.Btn_EncoderScaleCalculation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_EncoderScaleCalculation.UseVisualStyleBackColor = True
        '
        'LblPrmSoftwareLimitMinusUnitY
        '
        Me.LblPrmSoftwareLimitMinusUnitY.BackColor = System.Drawing.SystemColors.Control
        Me.LblPrmSoftwareLimitMinusUnitY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPrmSoftwareLimitMinusUnitY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPrmSoftwareLimitMinusUnitY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPrmSoftwareLimitMinusUnitY.Location = New System.Drawing.Point(492, 125)
        Me.LblPrmSoftwareLimitMinusUnitY.Name = "LblPrmSoftwareLimitMinusUnitY"
        Me.LblPrmSoftwareLimitMinusUnitY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPrmSoftwareLimitMinusUnitY.Size = New System.Drawing.Size(47, 20)
        Me.LblPrmSoftwareLimitMinusUnitY.TabIndex = 281
        Me.LblPrmSoftwareLimitMinusUnitY.Text = "[]"
        Me.LblPrmSoftwareLimitMinusUnitY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPrmSoftwareLimitPlusUnitY
        '
        Me.LblPrmSoftwareLimitPlusUnitY.BackColor = System.Drawing.SystemColors.Control
        Me.LblPrmSoftwareLimitPlusUnitY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPrmSoftwareLimitPlusUnitY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPrmSoftwareLimitPlusUnitY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPrmSoftwareLimitPlusUnitY.Location = New System.Drawing.Point(492, 103)
        Me.LblPrmSoftwareLimitPlusUnitY.Name = "LblPrmSoftwareLimitPlusUnitY"
        Me.LblPrmSoftwareLimitPlusUnitY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPrmSoftwareLimitPlusUnitY.Size = New System.Drawing.Size(47, 20)
        Me.LblPrmSoftwareLimitPlusUnitY.TabIndex = 280
        Me.LblPrmSoftwareLimitPlusUnitY.Text = "[]"
        Me.LblPrmSoftwareLimitPlusUnitY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelHomeSearchLowSpeedUnitY
        '
        Me.LabelHomeSearchLowSpeedUnitY.BackColor = System.Drawing.SystemColors.Control
        Me.LabelHomeSearchLowSpeedUnitY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelHomeSearchLowSpeedUnitY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHomeSearchLowSpeedUnitY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelHomeSearchLowSpeedUnitY.Location = New System.Drawing.Point(492, 279)
        Me.LabelHomeSearchLowSpeedUnitY.Name = "LabelHomeSearchLowSpeedUnitY"
        Me.LabelHomeSearchLowSpeedUnitY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelHomeSearchLowSpeedUnitY.Size = New System.Drawing.Size(47, 20)
        Me.LabelHomeSearchLowSpeedUnitY.TabIndex = 279
        Me.LabelHomeSearchLowSpeedUnitY.Text = "[pps]"
        Me.LabelHomeSearchLowSpeedUnitY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelParEndPulseWidth_UnitY
        '
        Me.LabelParEndPulseWidth_UnitY.BackColor = System.Drawing.SystemColors.Control
        Me.LabelParEndPulseWidth_UnitY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelParEndPulseWidth_UnitY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParEndPulseWidth_UnitY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelParEndPulseWidth_UnitY.Location = New System.Drawing.Point(492, 147)
        Me.LabelParEndPulseWidth_UnitY.Name = "LabelParEndPulseWidth_UnitY"
        Me.LabelParEndPulseWidth_UnitY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelParEndPulseWidth_UnitY.Size = New System.Drawing.Size(47, 20)
        Me.LabelParEndPulseWidth_UnitY.TabIndex = 278
        Me.LabelParEndPulseWidth_UnitY.Text = "[msec]"
        Me.LabelParEndPulseWidth_UnitY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelParPostTimer3_UnitY
        '
        Me.LabelParPostTimer3_UnitY.BackColor = System.Drawing.SystemColors.Control
        Me.LabelParPostTimer3_UnitY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelParPostTimer3_UnitY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParPostTimer3_UnitY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelParPostTimer3_UnitY.Location = New System.Drawing.Point(492, 81)
        Me.LabelParPostTimer3_UnitY.Name = "LabelParPostTimer3_UnitY"
        Me.LabelParPostTimer3_UnitY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelParPostTimer3_UnitY.Size = New System.Drawing.Size(47, 20)
        Me.LabelParPostTimer3_UnitY.TabIndex = 274
        Me.LabelParPostTimer3_UnitY.Text = "[msec]"
        Me.LabelParPostTimer3_UnitY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelParPostTimer2_UnitY
        '
        Me.LabelParPostTimer2_UnitY.BackColor = System.Drawing.SystemColors.Control
        Me.LabelParPostTimer2_UnitY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelParPostTimer2_UnitY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParPostTimer2_UnitY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelParPostTimer2_UnitY.Location = New System.Drawing.Point(492, 59)
        Me.LabelParPostTimer2_UnitY.Name = "LabelParPostTimer2_UnitY"
        Me.LabelParPostTimer2_UnitY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelParPostTimer2_UnitY.Size = New System.Drawing.Size(47, 20)
        Me.LabelParPostTimer2_UnitY.TabIndex = 273
        Me.LabelParPostTimer2_UnitY.Text = "[msec]"
        Me.LabelParPostTimer2_UnitY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelParPostTimer1_UnitY
        '
        Me.LabelParPostTimer1_UnitY.BackColor = System.Drawing.SystemColors.Control
        Me.LabelParPostTimer1_UnitY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelParPostTimer1_UnitY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParPostTimer1_UnitY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelParPostTimer1_UnitY.Location = New System.Drawing.Point(492, 37)
        Me.LabelParPostTimer1_UnitY.Name = "LabelParPostTimer1_UnitY"
        Me.LabelParPostTimer1_UnitY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelParPostTimer1_UnitY.Size = New System.Drawing.Size(47, 20)
        Me.LabelParPostTimer1_UnitY.TabIndex = 272
        Me.LabelParPostTimer1_UnitY.Text = "[msec]"
        Me.LabelParPostTimer1_UnitY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPrmHomeSearchOffsetUnitY
        '
        Me.LblPrmHomeSearchOffsetUnitY.BackColor = System.Drawing.SystemColors.Control
        Me.LblPrmHomeSearchOffsetUnitY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPrmHomeSearchOffsetUnitY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPrmHomeSearchOffsetUnitY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPrmHomeSearchOffsetUnitY.Location = New System.Drawing.Point(492, 301)
        Me.LblPrmHomeSearchOffsetUnitY.Name = "LblPrmHomeSearchOffsetUnitY"
        Me.LblPrmHomeSearchOffsetUnitY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPrmHomeSearchOffsetUnitY.Size = New System.Drawing.Size(47, 20)
        Me.LblPrmHomeSearchOffsetUnitY.TabIndex = 277
        Me.LblPrmHomeSearchOffsetUnitY.Text = "[]"
        Me.LblPrmHomeSearchOffsetUnitY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelHomeSearchLowSpeedUnit
        '
        Me.LabelHomeSearchLowSpeedUnit.BackColor = System.Drawing.SystemColors.Control
        Me.LabelHomeSearchLowSpeedUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelHomeSearchLowSpeedUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHomeSearchLowSpeedUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelHomeSearchLowSpeedUnit.Location = New System.Drawing.Point(312, 279)
        Me.LabelHomeSearchLowSpeedUnit.Name = "LabelHomeSearchLowSpeedUnit"
        Me.LabelHomeSearchLowSpeedUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelHomeSearchLowSpeedUnit.Size = New System.Drawing.Size(47, 20)
        Me.LabelHomeSearchLowSpeedUnit.TabIndex = 264
        Me.LabelHomeSearchLowSpeedUnit.Text = "[pps]"
        Me.LabelHomeSearchLowSpeedUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GbxInformationPrm
        '
        Me.GbxInformationPrm.Controls.Add(Me.LblPrmInformation)
        Me.GbxInformationPrm.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GbxInformationPrm.Location = New System.Drawing.Point(13, 338)
        Me.GbxInformationPrm.Name = "GbxInformationPrm"
        Me.GbxInformationPrm.Size = New System.Drawing.Size(649, 66)
        Me.GbxInformationPrm.TabIndex = 262
        Me.GbxInformationPrm.TabStop = False
        Me.GbxInformationPrm.Text = "Caution"
        '
        'LblPrmInformation
        '
        Me.LblPrmInformation.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPrmInformation.Location = New System.Drawing.Point(11, 17)
        Me.LblPrmInformation.Name = "LblPrmInformation"
        Me.LblPrmInformation.Size = New System.Drawing.Size(628, 39)
        Me.LblPrmInformation.TabIndex = 262
        Me.LblPrmInformation.Text = "〔Caution〕"
        Me.LblPrmInformation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(312, 147)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(47, 20)
        Me.Label14.TabIndex = 260
        Me.Label14.Text = "[msec]"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPrmHomeSearchOffsetUnit
        '
        Me.LblPrmHomeSearchOffsetUnit.BackColor = System.Drawing.SystemColors.Control
        Me.LblPrmHomeSearchOffsetUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPrmHomeSearchOffsetUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPrmHomeSearchOffsetUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPrmHomeSearchOffsetUnit.Location = New System.Drawing.Point(312, 301)
        Me.LblPrmHomeSearchOffsetUnit.Name = "LblPrmHomeSearchOffsetUnit"
        Me.LblPrmHomeSearchOffsetUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPrmHomeSearchOffsetUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblPrmHomeSearchOffsetUnit.TabIndex = 259
        Me.LblPrmHomeSearchOffsetUnit.Text = "[]"
        Me.LblPrmHomeSearchOffsetUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPrmSoftwareLimitMinusUnit
        '
        Me.LblPrmSoftwareLimitMinusUnit.BackColor = System.Drawing.SystemColors.Control
        Me.LblPrmSoftwareLimitMinusUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPrmSoftwareLimitMinusUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPrmSoftwareLimitMinusUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPrmSoftwareLimitMinusUnit.Location = New System.Drawing.Point(312, 125)
        Me.LblPrmSoftwareLimitMinusUnit.Name = "LblPrmSoftwareLimitMinusUnit"
        Me.LblPrmSoftwareLimitMinusUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPrmSoftwareLimitMinusUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblPrmSoftwareLimitMinusUnit.TabIndex = 258
        Me.LblPrmSoftwareLimitMinusUnit.Text = "[]"
        Me.LblPrmSoftwareLimitMinusUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPrmSoftwareLimitPlusUnit
        '
        Me.LblPrmSoftwareLimitPlusUnit.BackColor = System.Drawing.SystemColors.Control
        Me.LblPrmSoftwareLimitPlusUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPrmSoftwareLimitPlusUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPrmSoftwareLimitPlusUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPrmSoftwareLimitPlusUnit.Location = New System.Drawing.Point(312, 103)
        Me.LblPrmSoftwareLimitPlusUnit.Name = "LblPrmSoftwareLimitPlusUnit"
        Me.LblPrmSoftwareLimitPlusUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPrmSoftwareLimitPlusUnit.Size = New System.Drawing.Size(47, 20)
        Me.LblPrmSoftwareLimitPlusUnit.TabIndex = 257
        Me.LblPrmSoftwareLimitPlusUnit.Text = "[]"
        Me.LblPrmSoftwareLimitPlusUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(312, 81)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(47, 20)
        Me.Label10.TabIndex = 256
        Me.Label10.Text = "[msec]"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(312, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(47, 20)
        Me.Label9.TabIndex = 255
        Me.Label9.Text = "[msec]"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(312, 37)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(47, 20)
        Me.Label8.TabIndex = 254
        Me.Label8.Text = "[msec]"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelHomeSearchLowSpeed
        '
        Me.LabelHomeSearchLowSpeed.BackColor = System.Drawing.Color.Black
        Me.LabelHomeSearchLowSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelHomeSearchLowSpeed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHomeSearchLowSpeed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelHomeSearchLowSpeed.Location = New System.Drawing.Point(16, 279)
        Me.LabelHomeSearchLowSpeed.Name = "LabelHomeSearchLowSpeed"
        Me.LabelHomeSearchLowSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelHomeSearchLowSpeed.Size = New System.Drawing.Size(179, 20)
        Me.LabelHomeSearchLowSpeed.TabIndex = 253
        Me.LabelHomeSearchLowSpeed.Text = "Home Search Low Speed"
        Me.LabelHomeSearchLowSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtPrmHomeSearchLowSpeedY
        '
        Me.TxtPrmHomeSearchLowSpeedY.AcceptsReturn = True
        Me.TxtPrmHomeSearchLowSpeedY.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPrmHomeSearchLowSpeedY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPrmHomeSearchLowSpeedY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrmHomeSearchLowSpeedY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPrmHomeSearchLowSpeedY.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPrmHomeSearchLowSpeedY.Location = New System.Drawing.Point(377, 279)
        Me.TxtPrmHomeSearchLowSpeedY.MaxLength = 6
        Me.TxtPrmHomeSearchLowSpeedY.Name = "TxtPrmHomeSearchLowSpeedY"
        Me.TxtPrmHomeSearchLowSpeedY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPrmHomeSearchLowSpeedY.Size = New System.Drawing.Size(115, 21)
        Me.TxtPrmHomeSearchLowSpeedY.TabIndex = 108
        Me.TxtPrmHomeSearchLowSpeedY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtPrmHomeSearchLowSpeedX
        '
        Me.TxtPrmHomeSearchLowSpeedX.AcceptsReturn = True
        Me.TxtPrmHomeSearchLowSpeedX.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPrmHomeSearchLowSpeedX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPrmHomeSearchLowSpeedX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrmHomeSearchLowSpeedX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPrmHomeSearchLowSpeedX.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPrmHomeSearchLowSpeedX.Location = New System.Drawing.Point(197, 279)
        Me.TxtPrmHomeSearchLowSpeedX.MaxLength = 6
        Me.TxtPrmHomeSearchLowSpeedX.Name = "TxtPrmHomeSearchLowSpeedX"
        Me.TxtPrmHomeSearchLowSpeedX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPrmHomeSearchLowSpeedX.Size = New System.Drawing.Size(115, 21)
        Me.TxtPrmHomeSearchLowSpeedX.TabIndex = 107
        Me.TxtPrmHomeSearchLowSpeedX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelParY
        '
        Me.LabelParY.BackColor = System.Drawing.Color.Black
        Me.LabelParY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelParY.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParY.ForeColor = System.Drawing.Color.Lime
        Me.LabelParY.Location = New System.Drawing.Point(378, 15)
        Me.LabelParY.Name = "LabelParY"
        Me.LabelParY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelParY.Size = New System.Drawing.Size(113, 20)
        Me.LabelParY.TabIndex = 83
        Me.LabelParY.Text = "Y"
        Me.LabelParY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelParX
        '
        Me.LabelParX.BackColor = System.Drawing.Color.Black
        Me.LabelParX.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelParX.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParX.ForeColor = System.Drawing.Color.Lime
        Me.LabelParX.Location = New System.Drawing.Point(198, 15)
        Me.LabelParX.Name = "LabelParX"
        Me.LabelParX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelParX.Size = New System.Drawing.Size(113, 20)
        Me.LabelParX.TabIndex = 84
        Me.LabelParX.Text = "X"
        Me.LabelParX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelParPostTimer1
        '
        Me.LabelParPostTimer1.BackColor = System.Drawing.Color.Black
        Me.LabelParPostTimer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelParPostTimer1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParPostTimer1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelParPostTimer1.Location = New System.Drawing.Point(16, 37)
        Me.LabelParPostTimer1.Name = "LabelParPostTimer1"
        Me.LabelParPostTimer1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelParPostTimer1.Size = New System.Drawing.Size(179, 20)
        Me.LabelParPostTimer1.TabIndex = 109
        Me.LabelParPostTimer1.Text = "Post Timer1"
        Me.LabelParPostTimer1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelParPostTimer2
        '
        Me.LabelParPostTimer2.BackColor = System.Drawing.Color.Black
        Me.LabelParPostTimer2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelParPostTimer2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParPostTimer2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelParPostTimer2.Location = New System.Drawing.Point(16, 59)
        Me.LabelParPostTimer2.Name = "LabelParPostTimer2"
        Me.LabelParPostTimer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelParPostTimer2.Size = New System.Drawing.Size(179, 20)
        Me.LabelParPostTimer2.TabIndex = 110
        Me.LabelParPostTimer2.Text = "Post Timer2"
        Me.LabelParPostTimer2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelParPostTimer3
        '
        Me.LabelParPostTimer3.BackColor = System.Drawing.Color.Black
        Me.LabelParPostTimer3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelParPostTimer3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParPostTimer3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelParPostTimer3.Location = New System.Drawing.Point(16, 81)
        Me.LabelParPostTimer3.Name = "LabelParPostTimer3"
        Me.LabelParPostTimer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelParPostTimer3.Size = New System.Drawing.Size(179, 20)
        Me.LabelParPostTimer3.TabIndex = 135
        Me.LabelParPostTimer3.Text = "Post Timer3"
        Me.LabelParPostTimer3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelParHomeSearchOffset
        '
        Me.LabelParHomeSearchOffset.BackColor = System.Drawing.Color.Black
        Me.LabelParHomeSearchOffset.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelParHomeSearchOffset.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParHomeSearchOffset.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelParHomeSearchOffset.Location = New System.Drawing.Point(16, 301)
        Me.LabelParHomeSearchOffset.Name = "LabelParHomeSearchOffset"
        Me.LabelParHomeSearchOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelParHomeSearchOffset.Size = New System.Drawing.Size(179, 20)
        Me.LabelParHomeSearchOffset.TabIndex = 136
        Me.LabelParHomeSearchOffset.Text = "Home Search Offset"
        Me.LabelParHomeSearchOffset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelParSoftwareLimitPlus
        '
        Me.LabelParSoftwareLimitPlus.BackColor = System.Drawing.Color.Black
        Me.LabelParSoftwareLimitPlus.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelParSoftwareLimitPlus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParSoftwareLimitPlus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelParSoftwareLimitPlus.Location = New System.Drawing.Point(16, 103)
        Me.LabelParSoftwareLimitPlus.Name = "LabelParSoftwareLimitPlus"
        Me.LabelParSoftwareLimitPlus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelParSoftwareLimitPlus.Size = New System.Drawing.Size(179, 20)
        Me.LabelParSoftwareLimitPlus.TabIndex = 137
        Me.LabelParSoftwareLimitPlus.Text = "SoftWare Limit +"
        Me.LabelParSoftwareLimitPlus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelParSoftwareLimitMinus
        '
        Me.LabelParSoftwareLimitMinus.BackColor = System.Drawing.Color.Black
        Me.LabelParSoftwareLimitMinus.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelParSoftwareLimitMinus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParSoftwareLimitMinus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelParSoftwareLimitMinus.Location = New System.Drawing.Point(16, 125)
        Me.LabelParSoftwareLimitMinus.Name = "LabelParSoftwareLimitMinus"
        Me.LabelParSoftwareLimitMinus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelParSoftwareLimitMinus.Size = New System.Drawing.Size(179, 20)
        Me.LabelParSoftwareLimitMinus.TabIndex = 138
        Me.LabelParSoftwareLimitMinus.Text = "SoftWare Limit －"
        Me.LabelParSoftwareLimitMinus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelParEndPulseWidth
        '
        Me.LabelParEndPulseWidth.BackColor = System.Drawing.Color.Black
        Me.LabelParEndPulseWidth.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelParEndPulseWidth.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParEndPulseWidth.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelParEndPulseWidth.Location = New System.Drawing.Point(16, 147)
        Me.LabelParEndPulseWidth.Name = "LabelParEndPulseWidth"
        Me.LabelParEndPulseWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelParEndPulseWidth.Size = New System.Drawing.Size(179, 20)
        Me.LabelParEndPulseWidth.TabIndex = 139
        Me.LabelParEndPulseWidth.Text = "End Pulse Width"
        Me.LabelParEndPulseWidth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelParPulseScaleNumeration
        '
        Me.LabelParPulseScaleNumeration.BackColor = System.Drawing.Color.Black
        Me.LabelParPulseScaleNumeration.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelParPulseScaleNumeration.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParPulseScaleNumeration.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelParPulseScaleNumeration.Location = New System.Drawing.Point(16, 169)
        Me.LabelParPulseScaleNumeration.Name = "LabelParPulseScaleNumeration"
        Me.LabelParPulseScaleNumeration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelParPulseScaleNumeration.Size = New System.Drawing.Size(179, 20)
        Me.LabelParPulseScaleNumeration.TabIndex = 140
        Me.LabelParPulseScaleNumeration.Text = "Pulse Scale Numeration"
        Me.LabelParPulseScaleNumeration.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelParPulseScaleDenomition
        '
        Me.LabelParPulseScaleDenomition.BackColor = System.Drawing.Color.Black
        Me.LabelParPulseScaleDenomition.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelParPulseScaleDenomition.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParPulseScaleDenomition.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelParPulseScaleDenomition.Location = New System.Drawing.Point(16, 191)
        Me.LabelParPulseScaleDenomition.Name = "LabelParPulseScaleDenomition"
        Me.LabelParPulseScaleDenomition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelParPulseScaleDenomition.Size = New System.Drawing.Size(179, 20)
        Me.LabelParPulseScaleDenomition.TabIndex = 165
        Me.LabelParPulseScaleDenomition.Text = "Pulse Scale Denomination"
        Me.LabelParPulseScaleDenomition.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelEncoderScaleNumeration
        '
        Me.LabelEncoderScaleNumeration.BackColor = System.Drawing.Color.Black
        Me.LabelEncoderScaleNumeration.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelEncoderScaleNumeration.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEncoderScaleNumeration.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelEncoderScaleNumeration.Location = New System.Drawing.Point(16, 213)
        Me.LabelEncoderScaleNumeration.Name = "LabelEncoderScaleNumeration"
        Me.LabelEncoderScaleNumeration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelEncoderScaleNumeration.Size = New System.Drawing.Size(179, 20)
        Me.LabelEncoderScaleNumeration.TabIndex = 248
        Me.LabelEncoderScaleNumeration.Text = "Encoder Scale Numeration"
        Me.LabelEncoderScaleNumeration.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelEncoderScaleDenomination
        '
        Me.LabelEncoderScaleDenomination.BackColor = System.Drawing.Color.Black
        Me.LabelEncoderScaleDenomination.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelEncoderScaleDenomination.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEncoderScaleDenomination.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelEncoderScaleDenomination.Location = New System.Drawing.Point(16, 235)
        Me.LabelEncoderScaleDenomination.Name = "LabelEncoderScaleDenomination"
        Me.LabelEncoderScaleDenomination.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelEncoderScaleDenomination.Size = New System.Drawing.Size(179, 20)
        Me.LabelEncoderScaleDenomination.TabIndex = 249
        Me.LabelEncoderScaleDenomination.Text = "Encoder Scale Denomination"
        Me.LabelEncoderScaleDenomination.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelStepOutDifferential
        '
        Me.LabelStepOutDifferential.BackColor = System.Drawing.Color.Black
        Me.LabelStepOutDifferential.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelStepOutDifferential.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStepOutDifferential.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelStepOutDifferential.Location = New System.Drawing.Point(16, 257)
        Me.LabelStepOutDifferential.Name = "LabelStepOutDifferential"
        Me.LabelStepOutDifferential.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelStepOutDifferential.Size = New System.Drawing.Size(179, 20)
        Me.LabelStepOutDifferential.TabIndex = 250
        Me.LabelStepOutDifferential.Text = "Step Out Differential"
        Me.LabelStepOutDifferential.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtPrmPostTimer1X
        '
        Me.TxtPrmPostTimer1X.AcceptsReturn = True
        Me.TxtPrmPostTimer1X.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPrmPostTimer1X.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPrmPostTimer1X.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrmPostTimer1X.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPrmPostTimer1X.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPrmPostTimer1X.Location = New System.Drawing.Point(197, 37)
        Me.TxtPrmPostTimer1X.MaxLength = 6
        Me.TxtPrmPostTimer1X.Name = "TxtPrmPostTimer1X"
        Me.TxtPrmPostTimer1X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPrmPostTimer1X.Size = New System.Drawing.Size(115, 21)
        Me.TxtPrmPostTimer1X.TabIndex = 85
        Me.TxtPrmPostTimer1X.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtPrmPostTimer1Y
        '
        Me.TxtPrmPostTimer1Y.AcceptsReturn = True
        Me.TxtPrmPostTimer1Y.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPrmPostTimer1Y.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPrmPostTimer1Y.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrmPostTimer1Y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPrmPostTimer1Y.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPrmPostTimer1Y.Location = New System.Drawing.Point(377, 37)
        Me.TxtPrmPostTimer1Y.MaxLength = 6
        Me.TxtPrmPostTimer1Y.Name = "TxtPrmPostTimer1Y"
        Me.TxtPrmPostTimer1Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPrmPostTimer1Y.Size = New System.Drawing.Size(115, 21)
        Me.TxtPrmPostTimer1Y.TabIndex = 86
        Me.TxtPrmPostTimer1Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtPrmPostTimer2X
        '
        Me.TxtPrmPostTimer2X.AcceptsReturn = True
        Me.TxtPrmPostTimer2X.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPrmPostTimer2X.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPrmPostTimer2X.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrmPostTimer2X.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPrmPostTimer2X.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPrmPostTimer2X.Location = New System.Drawing.Point(197, 59)
        Me.TxtPrmPostTimer2X.MaxLength = 6
        Me.TxtPrmPostTimer2X.Name = "TxtPrmPostTimer2X"
        Me.TxtPrmPostTimer2X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPrmPostTimer2X.Size = New System.Drawing.Size(115, 21)
        Me.TxtPrmPostTimer2X.TabIndex = 87
        Me.TxtPrmPostTimer2X.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtPrmPostTimer2Y
        '
        Me.TxtPrmPostTimer2Y.AcceptsReturn = True
        Me.TxtPrmPostTimer2Y.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPrmPostTimer2Y.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPrmPostTimer2Y.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrmPostTimer2Y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPrmPostTimer2Y.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPrmPostTimer2Y.Location = New System.Drawing.Point(377, 59)
        Me.TxtPrmPostTimer2Y.MaxLength = 6
        Me.TxtPrmPostTimer2Y.Name = "TxtPrmPostTimer2Y"
        Me.TxtPrmPostTimer2Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPrmPostTimer2Y.Size = New System.Drawing.Size(115, 21)
        Me.TxtPrmPostTimer2Y.TabIndex = 88
        Me.TxtPrmPostTimer2Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtPrmPostTimer3X
        '
        Me.TxtPrmPostTimer3X.AcceptsReturn = True
        Me.TxtPrmPostTimer3X.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPrmPostTimer3X.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPrmPostTimer3X.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrmPostTimer3X.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPrmPostTimer3X.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPrmPostTimer3X.Location = New System.Drawing.Point(197, 81)
        Me.TxtPrmPostTimer3X.MaxLength = 6
        Me.TxtPrmPostTimer3X.Name = "TxtPrmPostTimer3X"
        Me.TxtPrmPostTimer3X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPrmPostTimer3X.Size = New System.Drawing.Size(115, 21)
        Me.TxtPrmPostTimer3X.TabIndex = 89
        Me.TxtPrmPostTimer3X.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtPrmPostTimer3Y
        '
        Me.TxtPrmPostTimer3Y.AcceptsReturn = True
        Me.TxtPrmPostTimer3Y.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPrmPostTimer3Y.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPrmPostTimer3Y.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrmPostTimer3Y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPrmPostTimer3Y.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPrmPostTimer3Y.Location = New System.Drawing.Point(377, 81)
        Me.TxtPrmPostTimer3Y.MaxLength = 6
        Me.TxtPrmPostTimer3Y.Name = "TxtPrmPostTimer3Y"
        Me.TxtPrmPostTimer3Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPrmPostTimer3Y.Size = New System.Drawing.Size(115, 21)
        Me.TxtPrmPostTimer3Y.TabIndex = 90
        Me.TxtPrmPostTimer3Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtPrmHomeSearchOffsetX
        '
        Me.TxtPrmHomeSearchOffsetX.AcceptsReturn = True
        Me.TxtPrmHomeSearchOffsetX.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPrmHomeSearchOffsetX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPrmHomeSearchOffsetX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrmHomeSearchOffsetX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPrmHomeSearchOffsetX.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPrmHomeSearchOffsetX.Location = New System.Drawing.Point(197, 301)
        Me.TxtPrmHomeSearchOffsetX.MaxLength = 14
        Me.TxtPrmHomeSearchOffsetX.Name = "TxtPrmHomeSearchOffsetX"
        Me.TxtPrmHomeSearchOffsetX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPrmHomeSearchOffsetX.Size = New System.Drawing.Size(115, 21)
        Me.TxtPrmHomeSearchOffsetX.TabIndex = 109
        Me.TxtPrmHomeSearchOffsetX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtPrmHomeSearchOffsetY
        '
        Me.TxtPrmHomeSearchOffsetY.AcceptsReturn = True
        Me.TxtPrmHomeSearchOffsetY.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPrmHomeSearchOffsetY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPrmHomeSearchOffsetY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrmHomeSearchOffsetY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPrmHomeSearchOffsetY.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPrmHomeSearchOffsetY.Location = New System.Drawing.Point(377, 301)
        Me.TxtPrmHomeSearchOffsetY.MaxLength = 14
        Me.TxtPrmHomeSearchOffsetY.Name = "TxtPrmHomeSearchOffsetY"
        Me.TxtPrmHomeSearchOffsetY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPrmHomeSearchOffsetY.Size = New System.Drawing.Size(115, 21)
        Me.TxtPrmHomeSearchOffsetY.TabIndex = 110
        Me.TxtPrmHomeSearchOffsetY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtPrmSoftwareLimitPlusX
        '
        Me.TxtPrmSoftwareLimitPlusX.AcceptsReturn = True
        Me.TxtPrmSoftwareLimitPlusX.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPrmSoftwareLimitPlusX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPrmSoftwareLimitPlusX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrmSoftwareLimitPlusX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPrmSoftwareLimitPlusX.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPrmSoftwareLimitPlusX.Location = New System.Drawing.Point(197, 103)
        Me.TxtPrmSoftwareLimitPlusX.MaxLength = 20
        Me.TxtPrmSoftwareLimitPlusX.Name = "TxtPrmSoftwareLimitPlusX"
        Me.TxtPrmSoftwareLimitPlusX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPrmSoftwareLimitPlusX.Size = New System.Drawing.Size(115, 21)
        Me.TxtPrmSoftwareLimitPlusX.TabIndex = 91
        Me.TxtPrmSoftwareLimitPlusX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtPrmSoftwareLimitPlusY
        '
        Me.TxtPrmSoftwareLimitPlusY.AcceptsReturn = True
        Me.TxtPrmSoftwareLimitPlusY.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPrmSoftwareLimitPlusY.Cursor = System.Windows.Forms.Cursors.IBeam
    End Sub

#End Region

End Class
