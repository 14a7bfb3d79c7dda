<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmShowEncoderScale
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
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmShowEncoderScale))
        Me.FrameEncoder = New System.Windows.Forms.GroupBox()
        Me.BtnEncoderPositionSetting = New System.Windows.Forms.Button()
        Me.ChkEncoderPositionY = New System.Windows.Forms.CheckBox()
        Me.ChkEncoderPositionX = New System.Windows.Forms.CheckBox()
        Me.TxtEncoderPositionY = New System.Windows.Forms.TextBox()
        Me.TxtEncoderPositionX = New System.Windows.Forms.TextBox()
        Me.BtnPositionClear = New ButtonEx.ButtonEx()
        Me.CmbIndicateScale = New System.Windows.Forms.ComboBox()
        Me.LblPosition = New System.Windows.Forms.Label()
        Me.LblStatusY = New System.Windows.Forms.Label()
        Me.LblStatusX = New System.Windows.Forms.Label()
        Me.BtnOk = New ButtonEx.ButtonEx()
        Me.EncoderScaleUnitNameLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GcZoom1 = New GrapeCity.Win.MultiTouch.GcZoom(Me.components)
        Me.FrameEncoder.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameEncoder
        '
        Me.FrameEncoder.BackColor = System.Drawing.SystemColors.Control
        Me.FrameEncoder.Controls.Add(Me.BtnEncoderPositionSetting)
        Me.FrameEncoder.Controls.Add(Me.ChkEncoderPositionY)
        Me.FrameEncoder.Controls.Add(Me.ChkEncoderPositionX)
        Me.FrameEncoder.Controls.Add(Me.TxtEncoderPositionY)
        Me.FrameEncoder.Controls.Add(Me.TxtEncoderPositionX)
        Me.FrameEncoder.Controls.Add(Me.BtnPositionClear)
        Me.FrameEncoder.Controls.Add(Me.CmbIndicateScale)
        Me.FrameEncoder.Controls.Add(Me.LblPosition)
        Me.FrameEncoder.Controls.Add(Me.LblStatusY)
        Me.FrameEncoder.Controls.Add(Me.LblStatusX)
        Me.FrameEncoder.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameEncoder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameEncoder.Location = New System.Drawing.Point(52, 57)
        Me.FrameEncoder.Name = "FrameEncoder"
        Me.FrameEncoder.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameEncoder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameEncoder.Size = New System.Drawing.Size(244, 190)
        Me.FrameEncoder.TabIndex = 3
        Me.FrameEncoder.TabStop = False
        Me.FrameEncoder.Text = "Encoder"
        '
        'BtnEncoderPositionSetting
        '
        Me.BtnEncoderPositionSetting.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEncoderPositionSetting.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnEncoderPositionSetting.Location = New System.Drawing.Point(23, 139)
        Me.BtnEncoderPositionSetting.Name = "BtnEncoderPositionSetting"
        Me.BtnEncoderPositionSetting.Size = New System.Drawing.Size(50, 30)
        Me.BtnEncoderPositionSetting.TabIndex = 93
        Me.BtnEncoderPositionSetting.Text = "Set"
        Me.BtnEncoderPositionSetting.UseVisualStyleBackColor = True
        '
        'ChkEncoderPositionY
        '
        Me.ChkEncoderPositionY.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkEncoderPositionY.BackColor = System.Drawing.SystemColors.Control
        Me.ChkEncoderPositionY.ForeColor = System.Drawing.Color.Black
        Me.ChkEncoderPositionY.Location = New System.Drawing.Point(125, 139)
        Me.ChkEncoderPositionY.Name = "ChkEncoderPositionY"
        Me.ChkEncoderPositionY.Size = New System.Drawing.Size(47, 30)
        Me.ChkEncoderPositionY.TabIndex = 92
        Me.ChkEncoderPositionY.Text = "Y"
        Me.ChkEncoderPositionY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkEncoderPositionY.UseVisualStyleBackColor = False
        '
        'ChkEncoderPositionX
        '
        Me.ChkEncoderPositionX.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkEncoderPositionX.BackColor = System.Drawing.SystemColors.Control
        Me.ChkEncoderPositionX.ForeColor = System.Drawing.Color.Black
        Me.ChkEncoderPositionX.Location = New System.Drawing.Point(76, 139)
        Me.ChkEncoderPositionX.Name = "ChkEncoderPositionX"
        Me.ChkEncoderPositionX.Size = New System.Drawing.Size(47, 30)
        Me.ChkEncoderPositionX.TabIndex = 91
        Me.ChkEncoderPositionX.Text = "X"
        Me.ChkEncoderPositionX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkEncoderPositionX.UseVisualStyleBackColor = False
        '
        'TxtEncoderPositionY
        '
        Me.TxtEncoderPositionY.Location = New System.Drawing.Point(80, 105)
        Me.TxtEncoderPositionY.MaxLength = 12
        Me.TxtEncoderPositionY.Name = "TxtEncoderPositionY"
        Me.TxtEncoderPositionY.Size = New System.Drawing.Size(103, 21)
        Me.TxtEncoderPositionY.TabIndex = 12
        Me.TxtEncoderPositionY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtEncoderPositionX
        '
        Me.TxtEncoderPositionX.Location = New System.Drawing.Point(80, 84)
        Me.TxtEncoderPositionX.MaxLength = 12
        Me.TxtEncoderPositionX.Name = "TxtEncoderPositionX"
        Me.TxtEncoderPositionX.Size = New System.Drawing.Size(103, 21)
        Me.TxtEncoderPositionX.TabIndex = 11
        Me.TxtEncoderPositionX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnPositionClear
        '
        Me.BtnPositionClear.ColorMode = CType(0, Short)
        Me.BtnPositionClear.Location = New System.Drawing.Point(174, 139)
        Me.BtnPositionClear.Name = "BtnPositionClear"
        Me.BtnPositionClear.SelectColor = System.Drawing.Color.Empty
        Me.BtnPositionClear.Size = New System.Drawing.Size(50, 30)
        Me.BtnPositionClear.TabIndex = 10
        Me.BtnPositionClear.Text = "Clear"
        Me.BtnPositionClear.UseVisualStyleBackColor = True
        '
        'CmbIndicateScale
        '
        Me.CmbIndicateScale.BackColor = System.Drawing.SystemColors.Window
        Me.CmbIndicateScale.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbIndicateScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbIndicateScale.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbIndicateScale.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbIndicateScale.Location = New System.Drawing.Point(18, 19)
        Me.CmbIndicateScale.Name = "CmbIndicateScale"
        Me.CmbIndicateScale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbIndicateScale.Size = New System.Drawing.Size(210, 21)
        Me.CmbIndicateScale.TabIndex = 2
        '
        'LblPosition
        '
        Me.LblPosition.BackColor = System.Drawing.SystemColors.Control
        Me.LblPosition.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPosition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPosition.Location = New System.Drawing.Point(74, 66)
        Me.LblPosition.Name = "LblPosition"
        Me.LblPosition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPosition.Size = New System.Drawing.Size(97, 16)
        Me.LblPosition.TabIndex = 6
        Me.LblPosition.Text = "Position"
        Me.LblPosition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblStatusY
        '
        Me.LblStatusY.BackColor = System.Drawing.Color.Black
        Me.LblStatusY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblStatusY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblStatusY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStatusY.ForeColor = System.Drawing.Color.Lime
        Me.LblStatusY.Location = New System.Drawing.Point(53, 106)
        Me.LblStatusY.Name = "LblStatusY"
        Me.LblStatusY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblStatusY.Size = New System.Drawing.Size(25, 19)
        Me.LblStatusY.TabIndex = 4
        Me.LblStatusY.Text = "Y"
        Me.LblStatusY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblStatusX
        '
        Me.LblStatusX.BackColor = System.Drawing.Color.Black
        Me.LblStatusX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblStatusX.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblStatusX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStatusX.ForeColor = System.Drawing.Color.Lime
        Me.LblStatusX.Location = New System.Drawing.Point(53, 85)
        Me.LblStatusX.Name = "LblStatusX"
        Me.LblStatusX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblStatusX.Size = New System.Drawing.Size(25, 19)
        Me.LblStatusX.TabIndex = 3
        Me.LblStatusX.Text = "X"
        Me.LblStatusX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnOk
        '
        Me.BtnOk.ColorMode = CType(0, Short)
        Me.BtnOk.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOk.Location = New System.Drawing.Point(122, 257)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.SelectColor = System.Drawing.Color.Empty
        Me.BtnOk.Size = New System.Drawing.Size(101, 30)
        Me.BtnOk.TabIndex = 4
        Me.BtnOk.Text = "OK"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'EncoderScaleUnitNameLabel
        '
        Me.EncoderScaleUnitNameLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.EncoderScaleUnitNameLabel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EncoderScaleUnitNameLabel.Location = New System.Drawing.Point(11, 27)
        Me.EncoderScaleUnitNameLabel.Name = "EncoderScaleUnitNameLabel"
        Me.EncoderScaleUnitNameLabel.Size = New System.Drawing.Size(317, 17)
        Me.EncoderScaleUnitNameLabel.TabIndex = 32
        Me.EncoderScaleUnitNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 12)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Unit"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GcZoom1
        '
        Me.GcZoom1.AllowMouseWheelZoom = True
        Me.GcZoom1.AllowResizeByZoom = True
        Me.GcZoom1.InnerPanelLayoutMode = CType(1, GrapeCity.Win.MultiTouch.InnerPanelLayoutMode)
        Me.GcZoom1.KeepAspectRatio = True
        Me.GcZoom1.ScrollIndicatorMode = CType(0, GrapeCity.Win.MultiTouch.ScrollIndicatorMode)
        Me.GcZoom1.Target = Me
        Me.GcZoom1.ZoomPreviewMode = CType(2, GrapeCity.Win.MultiTouch.ZoomPreviewMode)
        '
        'FrmShowEncoderScale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(349, 304)
        Me.Controls.Add(Me.EncoderScaleUnitNameLabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.FrameEncoder)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.Name = "FrmShowEncoderScale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Encoder Position"
        Me.FrameEncoder.ResumeLayout(False)
        Me.FrameEncoder.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents FrameEncoder As System.Windows.Forms.GroupBox
    Public WithEvents CmbIndicateScale As System.Windows.Forms.ComboBox
    Public WithEvents LblPosition As System.Windows.Forms.Label
    Public WithEvents LblStatusY As System.Windows.Forms.Label
    Public WithEvents LblStatusX As System.Windows.Forms.Label
    Friend WithEvents BtnPositionClear As ButtonEx.ButtonEx
    Friend WithEvents BtnOk As ButtonEx.ButtonEx
    Friend WithEvents EncoderScaleUnitNameLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtEncoderPositionX As System.Windows.Forms.TextBox
    Friend WithEvents TxtEncoderPositionY As System.Windows.Forms.TextBox
    Friend WithEvents BtnEncoderPositionSetting As System.Windows.Forms.Button
    Friend WithEvents ChkEncoderPositionY As System.Windows.Forms.CheckBox
    Friend WithEvents ChkEncoderPositionX As System.Windows.Forms.CheckBox
    Friend WithEvents GcZoom1 As GrapeCity.Win.MultiTouch.GcZoom
End Class
