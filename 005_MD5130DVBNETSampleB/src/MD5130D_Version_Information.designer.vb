<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MD5130D_Version_Information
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MD5130D_Version_Information))
        Me.PicIcon = New System.Windows.Forms.PictureBox
        Me.GbxVersion = New System.Windows.Forms.GroupBox
        Me.Screen_No1_Unit_Name = New System.Windows.Forms.Label
        Me.Unit1_Version = New System.Windows.Forms.Label
        Me.LblApplicationVersion = New System.Windows.Forms.Label
        Me.LblFirmwareVersionTitle = New System.Windows.Forms.Label
        Me.LblApplicationVersionTitle = New System.Windows.Forms.Label
        CType(Me.PicIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbxVersion.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicIcon
        '
        Me.PicIcon.Image = CType(resources.GetObject("PicIcon.Image"), System.Drawing.Image)
        Me.PicIcon.Location = New System.Drawing.Point(147, 16)
        Me.PicIcon.Name = "PicIcon"
        Me.PicIcon.Size = New System.Drawing.Size(137, 71)
        Me.PicIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicIcon.TabIndex = 2
        Me.PicIcon.TabStop = False
        '
        'GbxVersion
        '
        Me.GbxVersion.Controls.Add(Me.Screen_No1_Unit_Name)
        Me.GbxVersion.Controls.Add(Me.Unit1_Version)
        Me.GbxVersion.Controls.Add(Me.LblApplicationVersion)
        Me.GbxVersion.Controls.Add(Me.LblFirmwareVersionTitle)
        Me.GbxVersion.Controls.Add(Me.LblApplicationVersionTitle)
        Me.GbxVersion.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GbxVersion.Location = New System.Drawing.Point(21, 95)
        Me.GbxVersion.Name = "GbxVersion"
        Me.GbxVersion.Size = New System.Drawing.Size(375, 105)
        Me.GbxVersion.TabIndex = 4
        Me.GbxVersion.TabStop = False
        Me.GbxVersion.Text = "Version"
        '
        'Screen_No1_Unit_Name
        '
        Me.Screen_No1_Unit_Name.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Screen_No1_Unit_Name.Location = New System.Drawing.Point(25, 72)
        Me.Screen_No1_Unit_Name.Name = "Screen_No1_Unit_Name"
        Me.Screen_No1_Unit_Name.Size = New System.Drawing.Size(300, 13)
        Me.Screen_No1_Unit_Name.TabIndex = 8
        Me.Screen_No1_Unit_Name.Text = "Unit Name"
        '
        'Unit1_Version
        '
        Me.Unit1_Version.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Unit1_Version.Location = New System.Drawing.Point(270, 53)
        Me.Unit1_Version.Name = "Unit1_Version"
        Me.Unit1_Version.Size = New System.Drawing.Size(65, 13)
        Me.Unit1_Version.TabIndex = 7
        Me.Unit1_Version.Text = "1.0.00.00"
        Me.Unit1_Version.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblApplicationVersion
        '
        Me.LblApplicationVersion.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblApplicationVersion.Location = New System.Drawing.Point(270, 23)
        Me.LblApplicationVersion.Name = "LblApplicationVersion"
        Me.LblApplicationVersion.Size = New System.Drawing.Size(60, 13)
        Me.LblApplicationVersion.TabIndex = 6
        Me.LblApplicationVersion.Text = "1.0.0.0"
        Me.LblApplicationVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblFirmwareVersionTitle
        '
        Me.LblFirmwareVersionTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblFirmwareVersionTitle.Location = New System.Drawing.Point(25, 53)
        Me.LblFirmwareVersionTitle.Name = "LblFirmwareVersionTitle"
        Me.LblFirmwareVersionTitle.Size = New System.Drawing.Size(170, 12)
        Me.LblFirmwareVersionTitle.TabIndex = 4
        Me.LblFirmwareVersionTitle.Text = "MD5130D Firmware Version"
        Me.LblFirmwareVersionTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblApplicationVersionTitle
        '
        Me.LblApplicationVersionTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblApplicationVersionTitle.Location = New System.Drawing.Point(25, 23)
        Me.LblApplicationVersionTitle.Name = "LblApplicationVersionTitle"
        Me.LblApplicationVersionTitle.Size = New System.Drawing.Size(230, 12)
        Me.LblApplicationVersionTitle.TabIndex = 3
        Me.LblApplicationVersionTitle.Text = "MD5130D Sample C Application Version"
        Me.LblApplicationVersionTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MD5130D_Version_Information
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 229)
        Me.Controls.Add(Me.GbxVersion)
        Me.Controls.Add(Me.PicIcon)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaximizeBox = False
        Me.Name = "MD5130D_Version_Information"
        Me.Text = "バージョン情報"
        CType(Me.PicIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbxVersion.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicIcon As System.Windows.Forms.PictureBox
    Friend WithEvents GbxVersion As System.Windows.Forms.GroupBox
    Friend WithEvents Screen_No1_Unit_Name As System.Windows.Forms.Label
    Public WithEvents Unit1_Version As System.Windows.Forms.Label
    Friend WithEvents LblApplicationVersion As System.Windows.Forms.Label
    Friend WithEvents LblFirmwareVersionTitle As System.Windows.Forms.Label
    Friend WithEvents LblApplicationVersionTitle As System.Windows.Forms.Label

End Class
