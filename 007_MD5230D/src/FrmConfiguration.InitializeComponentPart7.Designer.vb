Partial Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmConfiguration))
        Me.LblRangeSplitPulse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblRangeSplitPulse.Location = New System.Drawing.Point(3, 16)
        Me.LblRangeSplitPulse.Name = "LblRangeSplitPulse"
        Me.LblRangeSplitPulse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblRangeSplitPulse.Size = New System.Drawing.Size(163, 40)
        Me.LblRangeSplitPulse.TabIndex = 243
        Me.LblRangeSplitPulse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicSplitPulseJpn
        '
        Me.PicSplitPulseJpn.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicSplitPulseJpn.Image = My.Resources.SplitPulse_Jpn
        Me.PicSplitPulseJpn.Location = New System.Drawing.Point(30, 313)
        Me.PicSplitPulseJpn.Name = "PicSplitPulseJpn"
        Me.PicSplitPulseJpn.Size = New System.Drawing.Size(550, 161)
        Me.PicSplitPulseJpn.TabIndex = 243
        Me.PicSplitPulseJpn.TabStop = False
        '
        '_SSTabConfig_TabPage5
        '
        Me._SSTabConfig_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me._SSTabConfig_TabPage5.Controls.Add(Me.GroupBox_UnitNameCaution)
        Me._SSTabConfig_TabPage5.Controls.Add(Me.BtnUnitNameDownload)
        Me._SSTabConfig_TabPage5.Controls.Add(Me.TextBoxUnitName)
        Me._SSTabConfig_TabPage5.Controls.Add(Me.LabelUnitName)
        Me._SSTabConfig_TabPage5.Location = New System.Drawing.Point(4, 22)
        Me._SSTabConfig_TabPage5.Name = "_SSTabConfig_TabPage5"
        Me._SSTabConfig_TabPage5.Size = New System.Drawing.Size(752, 490)
        Me._SSTabConfig_TabPage5.TabIndex = 5
        Me._SSTabConfig_TabPage5.Text = "Unit Name"
        '
        'GroupBox_UnitNameCaution
        '
        Me.GroupBox_UnitNameCaution.Controls.Add(Me.UnitNameCaution)
        Me.GroupBox_UnitNameCaution.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox_UnitNameCaution.Location = New System.Drawing.Point(24, 62)
        Me.GroupBox_UnitNameCaution.Name = "GroupBox_UnitNameCaution"
        Me.GroupBox_UnitNameCaution.Size = New System.Drawing.Size(645, 76)
        Me.GroupBox_UnitNameCaution.TabIndex = 255
        Me.GroupBox_UnitNameCaution.TabStop = False
        Me.GroupBox_UnitNameCaution.Text = "注意"
        Me.GroupBox_UnitNameCaution.Visible = False
        '
        'UnitNameCaution
        '
        Me.UnitNameCaution.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.UnitNameCaution.Location = New System.Drawing.Point(15, 23)
        Me.UnitNameCaution.Name = "UnitNameCaution"
        Me.UnitNameCaution.Size = New System.Drawing.Size(608, 39)
        Me.UnitNameCaution.TabIndex = 253
        Me.UnitNameCaution.Text = "本体の名称を設定します。" & vbCrLf & "使用できる文字は半角の英字・数字・記号で、文字数は32文字までです。全角文字は使用できません。"
        Me.UnitNameCaution.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnUnitNameDownload
        '
        Me.BtnUnitNameDownload.Location = New System.Drawing.Point(444, 28)
        Me.BtnUnitNameDownload.Name = "BtnUnitNameDownload"
        Me.BtnUnitNameDownload.Size = New System.Drawing.Size(146, 25)
        Me.BtnUnitNameDownload.TabIndex = 252
        Me.BtnUnitNameDownload.Text = "Unit Name Download"
        Me.BtnUnitNameDownload.UseVisualStyleBackColor = True
        '
        'TextBoxUnitName
        '
        Me.TextBoxUnitName.AllowDrop = True
        Me.TextBoxUnitName.Location = New System.Drawing.Point(200, 31)
        Me.TextBoxUnitName.MaxLength = 32
        Me.TextBoxUnitName.Multiline = True
        Me.TextBoxUnitName.Name = "TextBoxUnitName"
        Me.TextBoxUnitName.Size = New System.Drawing.Size(235, 18)
        Me.TextBoxUnitName.TabIndex = 251
        Me.TextBoxUnitName.WordWrap = False
        '
        'LabelUnitName
        '
        Me.LabelUnitName.BackColor = System.Drawing.Color.Black
        Me.LabelUnitName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnitName.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelUnitName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUnitName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelUnitName.Location = New System.Drawing.Point(19, 30)
        Me.LabelUnitName.Name = "LabelUnitName"
        Me.LabelUnitName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelUnitName.Size = New System.Drawing.Size(179, 20)
        Me.LabelUnitName.TabIndex = 250
        Me.LabelUnitName.Text = "Unit Name"
        Me.LabelUnitName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicConditionOn
        '
        Me.PicConditionOn.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicConditionOn.Image = My.Resources.ConditionGray
        Me.PicConditionOn.Location = New System.Drawing.Point(83, 10)
        Me.PicConditionOn.Name = "PicConditionOn"
        Me.PicConditionOn.Size = New System.Drawing.Size(20, 20)
        Me.PicConditionOn.TabIndex = 3
        Me.PicConditionOn.TabStop = False
        '
        'LabelCondition
        '
        Me.LabelCondition.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCondition.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelCondition.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCondition.ForeColor = System.Drawing.Color.SteelBlue
        Me.LabelCondition.Location = New System.Drawing.Point(12, 11)
        Me.LabelCondition.Name = "LabelCondition"
        Me.LabelCondition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCondition.Size = New System.Drawing.Size(70, 17)
        Me.LabelCondition.TabIndex = 2
        Me.LabelCondition.Text = "Condition"
        Me.LabelCondition.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PicConditionOff
        '
        Me.PicConditionOff.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicConditionOff.Image = My.Resources.ConditionGray
        Me.PicConditionOff.Location = New System.Drawing.Point(108, 10)
        Me.PicConditionOff.Name = "PicConditionOff"
        Me.PicConditionOff.Size = New System.Drawing.Size(20, 20)
        Me.PicConditionOff.TabIndex = 0
        Me.PicConditionOff.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(150, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Unit"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ConfigurationLabelUnitName
        '
        Me.ConfigurationLabelUnitName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ConfigurationLabelUnitName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfigurationLabelUnitName.ForeColor = System.Drawing.Color.Black
        Me.ConfigurationLabelUnitName.Location = New System.Drawing.Point(185, 10)
        Me.ConfigurationLabelUnitName.Name = "ConfigurationLabelUnitName"
        Me.ConfigurationLabelUnitName.Size = New System.Drawing.Size(278, 21)
        Me.ConfigurationLabelUnitName.TabIndex = 7
        Me.ConfigurationLabelUnitName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblFileLabel
        '
        Me.LblFileLabel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFileLabel.Location = New System.Drawing.Point(10, 560)
        Me.LblFileLabel.Name = "LblFileLabel"
        Me.LblFileLabel.Size = New System.Drawing.Size(73, 15)
        Me.LblFileLabel.TabIndex = 105
        Me.LblFileLabel.Text = "File Name"
        Me.LblFileLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPrg_FileName
        '
        Me.LblPrg_FileName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPrg_FileName.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPrg_FileName.Location = New System.Drawing.Point(13, 577)
        Me.LblPrg_FileName.Name = "LblPrg_FileName"
        Me.LblPrg_FileName.Size = New System.Drawing.Size(570, 21)
        Me.LblPrg_FileName.TabIndex = 104
        Me.LblPrg_FileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GcZoom1
        '
        Me.GcZoom1.AllowMouseWheelZoom = True
        Me.GcZoom1.InnerPanelLayoutMode = CType(1, GrapeCity.Win.MultiTouch.InnerPanelLayoutMode)
        Me.GcZoom1.KeepAspectRatio = True
        Me.GcZoom1.ScrollIndicatorMode = CType(1, GrapeCity.Win.MultiTouch.ScrollIndicatorMode)
        Me.GcZoom1.Target = Me
        Me.GcZoom1.ZoomPreviewMode = CType(2, GrapeCity.Win.MultiTouch.ZoomPreviewMode)
        Me.GcZoom1.ZoomSnapDistance = 0.01!
        '
        'BtnCancel
        '
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCancel.CausesValidation = False
        Me.BtnCancel.ColorMode = CType(0, Short)
        Me.BtnCancel.Location = New System.Drawing.Point(687, 566)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.SelectColor = System.Drawing.Color.Empty
        Me.BtnCancel.Size = New System.Drawing.Size(85, 31)
        Me.BtnCancel.TabIndex = 12
        Me.BtnCancel.Text = "Close"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'BtnApply
        '
        Me.BtnApply.BackColor = System.Drawing.SystemColors.Control
        Me.BtnApply.ColorMode = CType(0, Short)
        Me.BtnApply.Location = New System.Drawing.Point(597, 566)
        Me.BtnApply.Name = "BtnApply"
        Me.BtnApply.SelectColor = System.Drawing.Color.Empty
        Me.BtnApply.Size = New System.Drawing.Size(85, 31)
        Me.BtnApply.TabIndex = 10
        Me.BtnApply.Text = "Download"
        Me.BtnApply.UseVisualStyleBackColor = False
        '
        'FrmConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(784, 607)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LblFileLabel)
        Me.Controls.Add(Me.PicConditionOff)
        Me.Controls.Add(Me.LblPrg_FileName)
        Me.Controls.Add(Me.LabelCondition)
        Me.Controls.Add(Me.PicConditionOn)
        Me.Controls.Add(Me.ConfigurationLabelUnitName)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnApply)
        Me.Controls.Add(Me.TabConfig)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.Name = "FrmConfiguration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configuration"
        Me.TabConfig.ResumeLayout(False)
        Me._SSTabConfig_TabPage0.ResumeLayout(False)
        Me._SSTabConfig_TabPage1.ResumeLayout(False)
        Me._SSTabConfig_TabPage1.PerformLayout()
        Me.GbxDsdGuide.ResumeLayout(False)
        CType(Me.PicSpeedMode, System.ComponentModel.ISupportInitialize).EndInit()
        Me._SSTabConfig_TabPage2.ResumeLayout(False)
        Me._SSTabConfig_TabPage2.PerformLayout()
        Me.GbxInformationPrm.ResumeLayout(False)
        Me.GbxPrmGuide.ResumeLayout(False)
        Me._SSTabConfig_TabPage3.ResumeLayout(False)
        Me.GbxInformationHom.ResumeLayout(False)
        Me.GbxInformationHom.PerformLayout()
        Me._SSTabConfig_TabPage4.ResumeLayout(False)
        Me._SSTabConfig_TabPage4.PerformLayout()
        CType(Me.PicSplitPulse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbxSpdGuide.ResumeLayout(False)
        CType(Me.PicSplitPulseJpn, System.ComponentModel.ISupportInitialize).EndInit()
        Me._SSTabConfig_TabPage5.ResumeLayout(False)
        Me._SSTabConfig_TabPage5.PerformLayout()
        Me.GroupBox_UnitNameCaution.ResumeLayout(False)
        CType(Me.PicConditionOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicConditionOff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
