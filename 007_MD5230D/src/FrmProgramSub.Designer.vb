<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProgramSub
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProgramSub))
        Me.lblSignal = New System.Windows.Forms.Label
        Me.LblLevel = New System.Windows.Forms.Label
        Me.LblJump = New System.Windows.Forms.Label
        Me.CmbLevel = New System.Windows.Forms.ComboBox
        Me.TxtValue = New System.Windows.Forms.TextBox
        Me.LblValue = New System.Windows.Forms.Label
        Me.CmbSignal = New System.Windows.Forms.ComboBox
        Me.LblAxis = New System.Windows.Forms.Label
        Me.BtnCancel = New ButtonEx.ButtonEx
        Me.BtnOk = New ButtonEx.ButtonEx
        Me.TxtJump = New System.Windows.Forms.TextBox
        Me.LblValueUnit = New System.Windows.Forms.Label
        Me.GcZoom1 = New GrapeCity.Win.MultiTouch.GcZoom(Me.components)
        Me.SuspendLayout()
        '
        'lblSignal
        '
        Me.lblSignal.Location = New System.Drawing.Point(8, 17)
        Me.lblSignal.Name = "lblSignal"
        Me.lblSignal.Size = New System.Drawing.Size(80, 21)
        Me.lblSignal.TabIndex = 0
        Me.lblSignal.Text = "Signal"
        Me.lblSignal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLevel
        '
        Me.LblLevel.Location = New System.Drawing.Point(8, 44)
        Me.LblLevel.Name = "LblLevel"
        Me.LblLevel.Size = New System.Drawing.Size(80, 21)
        Me.LblLevel.TabIndex = 1
        Me.LblLevel.Text = "Level"
        Me.LblLevel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblJump
        '
        Me.LblJump.Location = New System.Drawing.Point(8, 71)
        Me.LblJump.Name = "LblJump"
        Me.LblJump.Size = New System.Drawing.Size(80, 21)
        Me.LblJump.TabIndex = 2
        Me.LblJump.Text = "Jump"
        Me.LblJump.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbLevel
        '
        Me.CmbLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbLevel.FormattingEnabled = True
        Me.CmbLevel.Location = New System.Drawing.Point(88, 44)
        Me.CmbLevel.Name = "CmbLevel"
        Me.CmbLevel.Size = New System.Drawing.Size(52, 21)
        Me.CmbLevel.TabIndex = 3
        '
        'TxtValue
        '
        Me.TxtValue.Location = New System.Drawing.Point(88, 98)
        Me.TxtValue.Name = "TxtValue"
        Me.TxtValue.Size = New System.Drawing.Size(87, 21)
        Me.TxtValue.TabIndex = 2
        Me.TxtValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblValue
        '
        Me.LblValue.Location = New System.Drawing.Point(8, 98)
        Me.LblValue.Name = "LblValue"
        Me.LblValue.Size = New System.Drawing.Size(80, 21)
        Me.LblValue.TabIndex = 6
        Me.LblValue.Text = "Pulse Width"
        Me.LblValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbSignal
        '
        Me.CmbSignal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSignal.FormattingEnabled = True
        Me.CmbSignal.Location = New System.Drawing.Point(88, 18)
        Me.CmbSignal.Name = "CmbSignal"
        Me.CmbSignal.Size = New System.Drawing.Size(52, 21)
        Me.CmbSignal.TabIndex = 1
        '
        'LblAxis
        '
        Me.LblAxis.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAxis.ForeColor = System.Drawing.Color.Blue
        Me.LblAxis.Location = New System.Drawing.Point(143, 2)
        Me.LblAxis.Name = "LblAxis"
        Me.LblAxis.Size = New System.Drawing.Size(80, 13)
        Me.LblAxis.TabIndex = 7
        Me.LblAxis.Text = "-Axis"
        Me.LblAxis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnCancel
        '
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.BtnCancel.CausesValidation = False
        Me.BtnCancel.ColorMode = CType(0, Short)
        Me.BtnCancel.Location = New System.Drawing.Point(125, 128)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.SelectColor = System.Drawing.Color.Empty
        Me.BtnCancel.Size = New System.Drawing.Size(70, 26)
        Me.BtnCancel.TabIndex = 7
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'BtnOk
        '
        Me.BtnOk.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.BtnOk.ColorMode = CType(0, Short)
        Me.BtnOk.Location = New System.Drawing.Point(32, 128)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.SelectColor = System.Drawing.Color.Empty
        Me.BtnOk.Size = New System.Drawing.Size(70, 26)
        Me.BtnOk.TabIndex = 6
        Me.BtnOk.Text = "OK"
        Me.BtnOk.UseVisualStyleBackColor = False
        '
        'TxtJump
        '
        Me.TxtJump.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtJump.Location = New System.Drawing.Point(88, 71)
        Me.TxtJump.MaxLength = 3
        Me.TxtJump.Name = "TxtJump"
        Me.TxtJump.Size = New System.Drawing.Size(52, 21)
        Me.TxtJump.TabIndex = 5
        '
        'LblValueUnit
        '
        Me.LblValueUnit.Location = New System.Drawing.Point(178, 98)
        Me.LblValueUnit.Name = "LblValueUnit"
        Me.LblValueUnit.Size = New System.Drawing.Size(37, 21)
        Me.LblValueUnit.TabIndex = 8
        Me.LblValueUnit.Text = "msec"
        Me.LblValueUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'FrmProgramSub
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(228, 163)
        Me.Controls.Add(Me.LblValueUnit)
        Me.Controls.Add(Me.TxtJump)
        Me.Controls.Add(Me.LblAxis)
        Me.Controls.Add(Me.CmbSignal)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.TxtValue)
        Me.Controls.Add(Me.LblValue)
        Me.Controls.Add(Me.CmbLevel)
        Me.Controls.Add(Me.LblJump)
        Me.Controls.Add(Me.LblLevel)
        Me.Controls.Add(Me.lblSignal)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmProgramSub"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DataInput"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSignal As System.Windows.Forms.Label
    Friend WithEvents LblLevel As System.Windows.Forms.Label
    Friend WithEvents LblJump As System.Windows.Forms.Label
    Friend WithEvents CmbLevel As System.Windows.Forms.ComboBox
    Friend WithEvents TxtValue As System.Windows.Forms.TextBox
    Friend WithEvents LblValue As System.Windows.Forms.Label
    Friend WithEvents BtnOk As ButtonEx.ButtonEx
    Friend WithEvents BtnCancel As ButtonEx.ButtonEx
    Friend WithEvents CmbSignal As System.Windows.Forms.ComboBox
    Friend WithEvents LblAxis As System.Windows.Forms.Label
    Friend WithEvents TxtJump As System.Windows.Forms.TextBox
    Friend WithEvents LblValueUnit As System.Windows.Forms.Label
    Friend WithEvents GcZoom1 As GrapeCity.Win.MultiTouch.GcZoom
End Class
