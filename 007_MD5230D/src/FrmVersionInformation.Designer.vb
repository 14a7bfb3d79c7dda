<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVersionInformation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVersionInformation))
        Me.LblName = New System.Windows.Forms.Label
        Me.GbxVersion = New System.Windows.Forms.GroupBox
        Me.LblFirmwareVersion = New System.Windows.Forms.Label
        Me.LblApplicationVersion = New System.Windows.Forms.Label
        Me.LblFirmwareVersionTitle = New System.Windows.Forms.Label
        Me.LblApplicationVersionTitle = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PicIcon = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.BtnOk = New ButtonEx.ButtonEx
        Me.GbxVersion.SuspendLayout()
        CType(Me.PicIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblName
        '
        Me.LblName.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblName.Location = New System.Drawing.Point(49, 92)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(244, 20)
        Me.LblName.TabIndex = 1
        Me.LblName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GbxVersion
        '
        Me.GbxVersion.Controls.Add(Me.LblFirmwareVersion)
        Me.GbxVersion.Controls.Add(Me.LblApplicationVersion)
        Me.GbxVersion.Controls.Add(Me.LblFirmwareVersionTitle)
        Me.GbxVersion.Controls.Add(Me.LblApplicationVersionTitle)
        Me.GbxVersion.Location = New System.Drawing.Point(24, 125)
        Me.GbxVersion.Name = "GbxVersion"
        Me.GbxVersion.Size = New System.Drawing.Size(291, 70)
        Me.GbxVersion.TabIndex = 2
        Me.GbxVersion.TabStop = False
        Me.GbxVersion.Text = "MD Version Information"
        '
        'LblFirmwareVersion
        '
        Me.LblFirmwareVersion.Location = New System.Drawing.Point(203, 43)
        Me.LblFirmwareVersion.Name = "LblFirmwareVersion"
        Me.LblFirmwareVersion.Size = New System.Drawing.Size(75, 13)
        Me.LblFirmwareVersion.TabIndex = 7
        Me.LblFirmwareVersion.Text = "1.0.00.00"
        Me.LblFirmwareVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblApplicationVersion
        '
        Me.LblApplicationVersion.Location = New System.Drawing.Point(203, 23)
        Me.LblApplicationVersion.Name = "LblApplicationVersion"
        Me.LblApplicationVersion.Size = New System.Drawing.Size(75, 13)
        Me.LblApplicationVersion.TabIndex = 6
        Me.LblApplicationVersion.Text = "1.0.0.0"
        Me.LblApplicationVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblFirmwareVersionTitle
        '
        Me.LblFirmwareVersionTitle.AutoSize = True
        Me.LblFirmwareVersionTitle.Location = New System.Drawing.Point(27, 43)
        Me.LblFirmwareVersionTitle.Name = "LblFirmwareVersionTitle"
        Me.LblFirmwareVersionTitle.Size = New System.Drawing.Size(155, 13)
        Me.LblFirmwareVersionTitle.TabIndex = 4
        Me.LblFirmwareVersionTitle.Text = "MD Unit Firmware Version"
        Me.LblFirmwareVersionTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblApplicationVersionTitle
        '
        Me.LblApplicationVersionTitle.AutoSize = True
        Me.LblApplicationVersionTitle.Location = New System.Drawing.Point(27, 23)
        Me.LblApplicationVersionTitle.Name = "LblApplicationVersionTitle"
        Me.LblApplicationVersionTitle.Size = New System.Drawing.Size(160, 13)
        Me.LblApplicationVersionTitle.TabIndex = 3
        Me.LblApplicationVersionTitle.Text = "MD Operation Tool Version"
        Me.LblApplicationVersionTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(19, 208)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(296, 1)
        Me.Panel1.TabIndex = 3
        '
        'PicIcon
        '
        Me.PicIcon.Image = CType(resources.GetObject("PicIcon.Image"), System.Drawing.Image)
        Me.PicIcon.Location = New System.Drawing.Point(102, 10)
        Me.PicIcon.Name = "PicIcon"
        Me.PicIcon.Size = New System.Drawing.Size(137, 71)
        Me.PicIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicIcon.TabIndex = 0
        Me.PicIcon.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(11, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(71, 71)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'BtnOk
        '
        Me.BtnOk.ColorMode = CType(0, Short)
        Me.BtnOk.Location = New System.Drawing.Point(122, 222)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.SelectColor = System.Drawing.Color.Empty
        Me.BtnOk.Size = New System.Drawing.Size(82, 28)
        Me.BtnOk.TabIndex = 5
        Me.BtnOk.Text = "OK"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'FrmVersionInformation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(336, 264)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GbxVersion)
        Me.Controls.Add(Me.LblName)
        Me.Controls.Add(Me.PicIcon)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmVersionInformation"
        Me.Text = "Version Information"
        Me.TopMost = True
        Me.GbxVersion.ResumeLayout(False)
        Me.GbxVersion.PerformLayout()
        CType(Me.PicIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicIcon As System.Windows.Forms.PictureBox
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents GbxVersion As System.Windows.Forms.GroupBox
    Friend WithEvents LblApplicationVersion As System.Windows.Forms.Label
    Friend WithEvents LblFirmwareVersionTitle As System.Windows.Forms.Label
    Friend WithEvents LblApplicationVersionTitle As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnOk As ButtonEx.ButtonEx
    Public WithEvents LblFirmwareVersion As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
