<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSpeed5Edit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSpeed5Edit))
        Me.CmbDsdSpeed5RateX = New System.Windows.Forms.ComboBox()
        Me.CmbDsdSpeed5RateY = New System.Windows.Forms.ComboBox()
        Me.LblSpeedY = New System.Windows.Forms.Label()
        Me.LblSpeedX = New System.Windows.Forms.Label()
        Me.LblSpdSpeed5 = New System.Windows.Forms.Label()
        Me.LblSpdSpeed5Speed5Rate = New System.Windows.Forms.Label()
        Me.TxtDsd5DriveSpeedX = New System.Windows.Forms.TextBox()
        Me.TxtDsd5DriveSpeedY = New System.Windows.Forms.TextBox()
        Me.BtnUpX = New System.Windows.Forms.Button()
        Me.BtnDownX = New System.Windows.Forms.Button()
        Me.BtnDownY = New System.Windows.Forms.Button()
        Me.BtnUpY = New System.Windows.Forms.Button()
        Me.TimerCalc = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Speed5EditUnitNameLabel = New System.Windows.Forms.Label()
        Me.BtnCancel = New ButtonEx.ButtonEx()
        Me.GcZoom1 = New GrapeCity.Win.MultiTouch.GcZoom(Me.components)
        Me.SuspendLayout()
        '
        'CmbDsdSpeed5RateX
        '
        Me.CmbDsdSpeed5RateX.BackColor = System.Drawing.SystemColors.Window
        Me.CmbDsdSpeed5RateX.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDsdSpeed5RateX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDsdSpeed5RateX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDsdSpeed5RateX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDsdSpeed5RateX.Location = New System.Drawing.Point(107, 86)
        Me.CmbDsdSpeed5RateX.Name = "CmbDsdSpeed5RateX"
        Me.CmbDsdSpeed5RateX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDsdSpeed5RateX.Size = New System.Drawing.Size(97, 21)
        Me.CmbDsdSpeed5RateX.TabIndex = 2
        '
        'CmbDsdSpeed5RateY
        '
        Me.CmbDsdSpeed5RateY.BackColor = System.Drawing.SystemColors.Window
        Me.CmbDsdSpeed5RateY.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDsdSpeed5RateY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDsdSpeed5RateY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDsdSpeed5RateY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDsdSpeed5RateY.Location = New System.Drawing.Point(207, 86)
        Me.CmbDsdSpeed5RateY.Name = "CmbDsdSpeed5RateY"
        Me.CmbDsdSpeed5RateY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDsdSpeed5RateY.Size = New System.Drawing.Size(97, 21)
        Me.CmbDsdSpeed5RateY.TabIndex = 3
        '
        'LblSpeedY
        '
        Me.LblSpeedY.BackColor = System.Drawing.Color.Black
        Me.LblSpeedY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSpeedY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSpeedY.ForeColor = System.Drawing.Color.Lime
        Me.LblSpeedY.Location = New System.Drawing.Point(207, 35)
        Me.LblSpeedY.Name = "LblSpeedY"
        Me.LblSpeedY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSpeedY.Size = New System.Drawing.Size(97, 21)
        Me.LblSpeedY.TabIndex = 19
        Me.LblSpeedY.Text = "Y"
        Me.LblSpeedY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblSpeedX
        '
        Me.LblSpeedX.BackColor = System.Drawing.Color.Black
        Me.LblSpeedX.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSpeedX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSpeedX.ForeColor = System.Drawing.Color.Lime
        Me.LblSpeedX.Location = New System.Drawing.Point(107, 35)
        Me.LblSpeedX.Name = "LblSpeedX"
        Me.LblSpeedX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSpeedX.Size = New System.Drawing.Size(97, 21)
        Me.LblSpeedX.TabIndex = 18
        Me.LblSpeedX.Text = "X"
        Me.LblSpeedX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblSpdSpeed5
        '
        Me.LblSpdSpeed5.BackColor = System.Drawing.Color.Black
        Me.LblSpdSpeed5.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSpdSpeed5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSpdSpeed5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblSpdSpeed5.Location = New System.Drawing.Point(19, 60)
        Me.LblSpdSpeed5.Name = "LblSpdSpeed5"
        Me.LblSpdSpeed5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSpdSpeed5.Size = New System.Drawing.Size(85, 21)
        Me.LblSpdSpeed5.TabIndex = 17
        Me.LblSpdSpeed5.Text = "Speed5"
        Me.LblSpdSpeed5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblSpdSpeed5Speed5Rate
        '
        Me.LblSpdSpeed5Speed5Rate.BackColor = System.Drawing.Color.Black
        Me.LblSpdSpeed5Speed5Rate.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSpdSpeed5Speed5Rate.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSpdSpeed5Speed5Rate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblSpdSpeed5Speed5Rate.Location = New System.Drawing.Point(19, 85)
        Me.LblSpdSpeed5Speed5Rate.Name = "LblSpdSpeed5Speed5Rate"
        Me.LblSpdSpeed5Speed5Rate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSpdSpeed5Speed5Rate.Size = New System.Drawing.Size(85, 21)
        Me.LblSpdSpeed5Speed5Rate.TabIndex = 16
        Me.LblSpdSpeed5Speed5Rate.Text = "Speed5 Rate"
        Me.LblSpdSpeed5Speed5Rate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtDsd5DriveSpeedX
        '
        Me.TxtDsd5DriveSpeedX.Location = New System.Drawing.Point(107, 60)
        Me.TxtDsd5DriveSpeedX.MaxLength = 6
        Me.TxtDsd5DriveSpeedX.Name = "TxtDsd5DriveSpeedX"
        Me.TxtDsd5DriveSpeedX.Size = New System.Drawing.Size(75, 21)
        Me.TxtDsd5DriveSpeedX.TabIndex = 0
        Me.TxtDsd5DriveSpeedX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtDsd5DriveSpeedY
        '
        Me.TxtDsd5DriveSpeedY.Location = New System.Drawing.Point(207, 61)
        Me.TxtDsd5DriveSpeedY.MaxLength = 6
        Me.TxtDsd5DriveSpeedY.Name = "TxtDsd5DriveSpeedY"
        Me.TxtDsd5DriveSpeedY.Size = New System.Drawing.Size(75, 21)
        Me.TxtDsd5DriveSpeedY.TabIndex = 1
        Me.TxtDsd5DriveSpeedY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnUpX
        '
        Me.BtnUpX.Image = CType(resources.GetObject("BtnUpX.Image"), System.Drawing.Image)
        Me.BtnUpX.Location = New System.Drawing.Point(183, 57)
        Me.BtnUpX.Name = "BtnUpX"
        Me.BtnUpX.Size = New System.Drawing.Size(21, 14)
        Me.BtnUpX.TabIndex = 25
        Me.BtnUpX.TabStop = False
        Me.BtnUpX.UseVisualStyleBackColor = True
        '
        'BtnDownX
        '
        Me.BtnDownX.Image = My.Resources.Resources.Down2
        Me.BtnDownX.Location = New System.Drawing.Point(183, 70)
        Me.BtnDownX.Name = "BtnDownX"
        Me.BtnDownX.Size = New System.Drawing.Size(21, 14)
        Me.BtnDownX.TabIndex = 26
        Me.BtnDownX.TabStop = False
        Me.BtnDownX.UseVisualStyleBackColor = True
        '
        'BtnDownY
        '
        Me.BtnDownY.Image = My.Resources.Resources.Down2
        Me.BtnDownY.Location = New System.Drawing.Point(283, 70)
        Me.BtnDownY.Name = "BtnDownY"
        Me.BtnDownY.Size = New System.Drawing.Size(21, 14)
        Me.BtnDownY.TabIndex = 28
        Me.BtnDownY.TabStop = False
        Me.BtnDownY.UseVisualStyleBackColor = True
        '
        'BtnUpY
        '
        Me.BtnUpY.Image = CType(resources.GetObject("BtnUpY.Image"), System.Drawing.Image)
        Me.BtnUpY.Location = New System.Drawing.Point(283, 57)
        Me.BtnUpY.Name = "BtnUpY"
        Me.BtnUpY.Size = New System.Drawing.Size(21, 14)
        Me.BtnUpY.TabIndex = 27
        Me.BtnUpY.TabStop = False
        Me.BtnUpY.UseVisualStyleBackColor = True
        '
        'TimerCalc
        '
        Me.TimerCalc.Interval = 250
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 12)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Unit"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Speed5EditUnitNameLabel
        '
        Me.Speed5EditUnitNameLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Speed5EditUnitNameLabel.Location = New System.Drawing.Point(44, 9)
        Me.Speed5EditUnitNameLabel.Name = "Speed5EditUnitNameLabel"
        Me.Speed5EditUnitNameLabel.Size = New System.Drawing.Size(317, 17)
        Me.Speed5EditUnitNameLabel.TabIndex = 30
        Me.Speed5EditUnitNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnCancel
        '
        Me.BtnCancel.ColorMode = CType(0, Short)
        Me.BtnCancel.Location = New System.Drawing.Point(162, 128)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.SelectColor = System.Drawing.Color.Empty
        Me.BtnCancel.Size = New System.Drawing.Size(86, 28)
        Me.BtnCancel.TabIndex = 4
        Me.BtnCancel.Text = "Close"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'GcZoom1
        '
        Me.GcZoom1.AllowMouseWheelZoom = True
        Me.GcZoom1.AllowResizeByZoom = True
        Me.GcZoom1.InnerPanelLayoutMode = GrapeCity.Win.MultiTouch.InnerPanelLayoutMode.KeepCentering
        Me.GcZoom1.KeepAspectRatio = True
        Me.GcZoom1.ScrollIndicatorMode = GrapeCity.Win.MultiTouch.ScrollIndicatorMode.Off
        Me.GcZoom1.Target = Me
        Me.GcZoom1.ZoomPreviewMode = GrapeCity.Win.MultiTouch.ZoomPreviewMode.Show
        '
        'FrmSpeed5Edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 171)
        Me.Controls.Add(Me.Speed5EditUnitNameLabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnDownY)
        Me.Controls.Add(Me.BtnUpY)
        Me.Controls.Add(Me.BtnDownX)
        Me.Controls.Add(Me.BtnUpX)
        Me.Controls.Add(Me.TxtDsd5DriveSpeedY)
        Me.Controls.Add(Me.TxtDsd5DriveSpeedX)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.CmbDsdSpeed5RateX)
        Me.Controls.Add(Me.CmbDsdSpeed5RateY)
        Me.Controls.Add(Me.LblSpeedY)
        Me.Controls.Add(Me.LblSpeedX)
        Me.Controls.Add(Me.LblSpdSpeed5)
        Me.Controls.Add(Me.LblSpdSpeed5Speed5Rate)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmSpeed5Edit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Speed5Edit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents CmbDsdSpeed5RateX As System.Windows.Forms.ComboBox
    Public WithEvents CmbDsdSpeed5RateY As System.Windows.Forms.ComboBox
    Public WithEvents LblSpeedY As System.Windows.Forms.Label
    Public WithEvents LblSpeedX As System.Windows.Forms.Label
    Public WithEvents LblSpdSpeed5 As System.Windows.Forms.Label
    Public WithEvents LblSpdSpeed5Speed5Rate As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As ButtonEx.ButtonEx
    Friend WithEvents TxtDsd5DriveSpeedX As System.Windows.Forms.TextBox
    Friend WithEvents TxtDsd5DriveSpeedY As System.Windows.Forms.TextBox
    Friend WithEvents BtnUpX As System.Windows.Forms.Button
    Friend WithEvents BtnDownX As System.Windows.Forms.Button
    Friend WithEvents BtnDownY As System.Windows.Forms.Button
    Friend WithEvents BtnUpY As System.Windows.Forms.Button
    Friend WithEvents TimerCalc As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Speed5EditUnitNameLabel As System.Windows.Forms.Label
    Friend WithEvents GcZoom1 As GrapeCity.Win.MultiTouch.GcZoom
End Class
