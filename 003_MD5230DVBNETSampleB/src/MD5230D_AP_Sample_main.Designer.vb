<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MD5230D_AP_Sample_main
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
        Me.components = New System.ComponentModel.Container
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.TS_MenuItem_File = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_File_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SampleA_TsmiVersion = New System.Windows.Forms.ToolStripMenuItem
        Me.Display_screen_No_1 = New System.Windows.Forms.GroupBox
        Me.Lab_UnitStatus_Y = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label_Y = New System.Windows.Forms.Label
        Me.Label_X = New System.Windows.Forms.Label
        Me.Lab_RLP_Y = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Btn_Start_INC_Y = New System.Windows.Forms.Button
        Me.Txt_INC_Y = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Btn_Stop_SST_Screen_No1 = New System.Windows.Forms.Button
        Me.Btn_Start_INC_X = New System.Windows.Forms.Button
        Me.Label21 = New System.Windows.Forms.Label
        Me.Txt_INC_X = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Lbl_DriveXGray = New System.Windows.Forms.Label
        Me.Lbl_DriveYGray = New System.Windows.Forms.Label
        Me.Lbl_DriveYRed = New System.Windows.Forms.Label
        Me.Lbl_DriveXRed = New System.Windows.Forms.Label
        Me.Lab_RLP_X = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Lab_UnitStatus_X = New System.Windows.Forms.Label
        Me.Timer_Screen_No_1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.Display_screen_No_1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TS_MenuItem_File, Me.ヘルプHToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(503, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'TS_MenuItem_File
        '
        Me.TS_MenuItem_File.AutoSize = False
        Me.TS_MenuItem_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TS_MenuItem_File_Exit})
        Me.TS_MenuItem_File.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TS_MenuItem_File.Name = "TS_MenuItem_File"
        Me.TS_MenuItem_File.Size = New System.Drawing.Size(83, 20)
        Me.TS_MenuItem_File.Text = "ファイル(&F)"
        Me.TS_MenuItem_File.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TS_MenuItem_File_Exit
        '
        Me.TS_MenuItem_File_Exit.AutoSize = False
        Me.TS_MenuItem_File_Exit.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TS_MenuItem_File_Exit.Name = "TS_MenuItem_File_Exit"
        Me.TS_MenuItem_File_Exit.Size = New System.Drawing.Size(150, 22)
        Me.TS_MenuItem_File_Exit.Text = "終了(&E)"
        Me.TS_MenuItem_File_Exit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TS_MenuItem_File_Exit.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'ヘルプHToolStripMenuItem
        '
        Me.ヘルプHToolStripMenuItem.AutoSize = False
        Me.ヘルプHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SampleA_TsmiVersion})
        Me.ヘルプHToolStripMenuItem.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem"
        Me.ヘルプHToolStripMenuItem.Size = New System.Drawing.Size(94, 20)
        Me.ヘルプHToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'SampleA_TsmiVersion
        '
        Me.SampleA_TsmiVersion.Name = "SampleA_TsmiVersion"
        Me.SampleA_TsmiVersion.Size = New System.Drawing.Size(256, 22)
        Me.SampleA_TsmiVersion.Text = "MD5230D Sample B バージョン情報"
        '
        'Display_screen_No_1
        '
        Me.Display_screen_No_1.Controls.Add(Me.Lab_UnitStatus_Y)
        Me.Display_screen_No_1.Controls.Add(Me.Label7)
        Me.Display_screen_No_1.Controls.Add(Me.Label5)
        Me.Display_screen_No_1.Controls.Add(Me.Label_Y)
        Me.Display_screen_No_1.Controls.Add(Me.Label_X)
        Me.Display_screen_No_1.Controls.Add(Me.Lab_RLP_Y)
        Me.Display_screen_No_1.Controls.Add(Me.GroupBox1)
        Me.Display_screen_No_1.Controls.Add(Me.Lab_RLP_X)
        Me.Display_screen_No_1.Controls.Add(Me.Label6)
        Me.Display_screen_No_1.Controls.Add(Me.Lab_UnitStatus_X)
        Me.Display_screen_No_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Display_screen_No_1.Location = New System.Drawing.Point(1, 29)
        Me.Display_screen_No_1.Name = "Display_screen_No_1"
        Me.Display_screen_No_1.Size = New System.Drawing.Size(498, 326)
        Me.Display_screen_No_1.TabIndex = 1
        Me.Display_screen_No_1.TabStop = False
        '
        'Lab_UnitStatus_Y
        '
        Me.Lab_UnitStatus_Y.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_UnitStatus_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_UnitStatus_Y.ForeColor = System.Drawing.Color.Red
        Me.Lab_UnitStatus_Y.Location = New System.Drawing.Point(37, 292)
        Me.Lab_UnitStatus_Y.Name = "Lab_UnitStatus_Y"
        Me.Lab_UnitStatus_Y.Size = New System.Drawing.Size(450, 18)
        Me.Lab_UnitStatus_Y.TabIndex = 122
        Me.Lab_UnitStatus_Y.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 292)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 16)
        Me.Label7.TabIndex = 121
        Me.Label7.Text = "Ｙ"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 262)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 16)
        Me.Label5.TabIndex = 120
        Me.Label5.Text = "Ｘ"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Y
        '
        Me.Label_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Y.Location = New System.Drawing.Point(279, 17)
        Me.Label_Y.Name = "Label_Y"
        Me.Label_Y.Size = New System.Drawing.Size(20, 16)
        Me.Label_Y.TabIndex = 20
        Me.Label_Y.Text = "Ｙ"
        Me.Label_Y.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_X
        '
        Me.Label_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_X.Location = New System.Drawing.Point(139, 17)
        Me.Label_X.Name = "Label_X"
        Me.Label_X.Size = New System.Drawing.Size(20, 16)
        Me.Label_X.TabIndex = 19
        Me.Label_X.Text = "Ｘ"
        Me.Label_X.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lab_RLP_Y
        '
        Me.Lab_RLP_Y.BackColor = System.Drawing.Color.White
        Me.Lab_RLP_Y.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_RLP_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_RLP_Y.Location = New System.Drawing.Point(222, 35)
        Me.Lab_RLP_Y.Name = "Lab_RLP_Y"
        Me.Lab_RLP_Y.Size = New System.Drawing.Size(130, 20)
        Me.Lab_RLP_Y.TabIndex = 18
        Me.Lab_RLP_Y.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Btn_Start_INC_Y)
        Me.GroupBox1.Controls.Add(Me.Txt_INC_Y)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Btn_Stop_SST_Screen_No1)
        Me.GroupBox1.Controls.Add(Me.Btn_Start_INC_X)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Txt_INC_X)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Lbl_DriveXGray)
        Me.GroupBox1.Controls.Add(Me.Lbl_DriveYGray)
        Me.GroupBox1.Controls.Add(Me.Lbl_DriveYRed)
        Me.GroupBox1.Controls.Add(Me.Lbl_DriveXRed)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 74)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 179)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "モータ回転"
        '
        'Btn_Start_INC_Y
        '
        Me.Btn_Start_INC_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start_INC_Y.Location = New System.Drawing.Point(236, 98)
        Me.Btn_Start_INC_Y.Name = "Btn_Start_INC_Y"
        Me.Btn_Start_INC_Y.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Start_INC_Y.TabIndex = 124
        Me.Btn_Start_INC_Y.Text = "開始"
        Me.Btn_Start_INC_Y.UseVisualStyleBackColor = True
        '
        'Txt_INC_Y
        '
        Me.Txt_INC_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_INC_Y.Location = New System.Drawing.Point(93, 99)
        Me.Txt_INC_Y.MaxLength = 13
        Me.Txt_INC_Y.Name = "Txt_INC_Y"
        Me.Txt_INC_Y.Size = New System.Drawing.Size(130, 19)
        Me.Txt_INC_Y.TabIndex = 121
        Me.Txt_INC_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(49, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 16)
        Me.Label1.TabIndex = 120
        Me.Label1.Text = "Ｙ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(49, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 16)
        Me.Label2.TabIndex = 119
        Me.Label2.Text = "Ｘ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Stop_SST_Screen_No1
        '
        Me.Btn_Stop_SST_Screen_No1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Stop_SST_Screen_No1.Location = New System.Drawing.Point(236, 141)
        Me.Btn_Stop_SST_Screen_No1.Name = "Btn_Stop_SST_Screen_No1"
        Me.Btn_Stop_SST_Screen_No1.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Stop_SST_Screen_No1.TabIndex = 21
        Me.Btn_Stop_SST_Screen_No1.Text = "停止"
        Me.Btn_Stop_SST_Screen_No1.UseVisualStyleBackColor = True
        '
        'Btn_Start_INC_X
        '
        Me.Btn_Start_INC_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start_INC_X.Location = New System.Drawing.Point(236, 61)
        Me.Btn_Start_INC_X.Name = "Btn_Start_INC_X"
        Me.Btn_Start_INC_X.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Start_INC_X.TabIndex = 16
        Me.Btn_Start_INC_X.Text = "開始"
        Me.Btn_Start_INC_X.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(112, 46)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(90, 14)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "[移動パルス数]"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt_INC_X
        '
        Me.Txt_INC_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_INC_X.Location = New System.Drawing.Point(93, 62)
        Me.Txt_INC_X.MaxLength = 13
        Me.Txt_INC_X.Name = "Txt_INC_X"
        Me.Txt_INC_X.Size = New System.Drawing.Size(130, 19)
        Me.Txt_INC_X.TabIndex = 13
        Me.Txt_INC_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(117, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 12)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "相対位置移動"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_DriveXGray
        '
        Me.Lbl_DriveXGray.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_DriveXGray.Location = New System.Drawing.Point(70, 62)
        Me.Lbl_DriveXGray.Name = "Lbl_DriveXGray"
        Me.Lbl_DriveXGray.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_DriveXGray.TabIndex = 114
        '
        'Lbl_DriveYGray
        '
        Me.Lbl_DriveYGray.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_DriveYGray.Location = New System.Drawing.Point(70, 99)
        Me.Lbl_DriveYGray.Name = "Lbl_DriveYGray"
        Me.Lbl_DriveYGray.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_DriveYGray.TabIndex = 122
        '
        'Lbl_DriveYRed
        '
        Me.Lbl_DriveYRed.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_DriveYRed.Location = New System.Drawing.Point(70, 99)
        Me.Lbl_DriveYRed.Name = "Lbl_DriveYRed"
        Me.Lbl_DriveYRed.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_DriveYRed.TabIndex = 123
        '
        'Lbl_DriveXRed
        '
        Me.Lbl_DriveXRed.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_DriveXRed.Location = New System.Drawing.Point(70, 62)
        Me.Lbl_DriveXRed.Name = "Lbl_DriveXRed"
        Me.Lbl_DriveXRed.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_DriveXRed.TabIndex = 118
        '
        'Lab_RLP_X
        '
        Me.Lab_RLP_X.BackColor = System.Drawing.Color.White
        Me.Lab_RLP_X.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_RLP_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_RLP_X.Location = New System.Drawing.Point(81, 35)
        Me.Lab_RLP_X.Name = "Lab_RLP_X"
        Me.Lab_RLP_X.Size = New System.Drawing.Size(130, 20)
        Me.Lab_RLP_X.TabIndex = 7
        Me.Lab_RLP_X.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(7, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 14)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "論理位置"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lab_UnitStatus_X
        '
        Me.Lab_UnitStatus_X.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_UnitStatus_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_UnitStatus_X.ForeColor = System.Drawing.Color.Red
        Me.Lab_UnitStatus_X.Location = New System.Drawing.Point(37, 261)
        Me.Lab_UnitStatus_X.Name = "Lab_UnitStatus_X"
        Me.Lab_UnitStatus_X.Size = New System.Drawing.Size(450, 18)
        Me.Lab_UnitStatus_X.TabIndex = 2
        Me.Lab_UnitStatus_X.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer_Screen_No_1
        '
        '
        'MD5230D_AP_Sample_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(503, 357)
        Me.Controls.Add(Me.Display_screen_No_1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "MD5230D_AP_Sample_main"
        Me.Text = "MD5230D VB.NET Sample B"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Display_screen_No_1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TS_MenuItem_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_File_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Display_screen_No_1 As System.Windows.Forms.GroupBox
    Friend WithEvents Lab_UnitStatus_X As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Lab_RLP_X As System.Windows.Forms.Label
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_Start_INC_X As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Txt_INC_X As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Btn_Stop_SST_Screen_No1 As System.Windows.Forms.Button
    Friend WithEvents Lbl_DriveXGray As System.Windows.Forms.Label
    Friend WithEvents Timer_Screen_No_1 As System.Windows.Forms.Timer
    Friend WithEvents Lbl_DriveXRed As System.Windows.Forms.Label
    Friend WithEvents ヘルプHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SampleA_TsmiVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lab_RLP_Y As System.Windows.Forms.Label
    Friend WithEvents Label_Y As System.Windows.Forms.Label
    Friend WithEvents Label_X As System.Windows.Forms.Label
    Friend WithEvents Txt_INC_Y As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DriveYGray As System.Windows.Forms.Label
    Friend WithEvents Lbl_DriveYRed As System.Windows.Forms.Label
    Friend WithEvents Btn_Start_INC_Y As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Lab_UnitStatus_Y As System.Windows.Forms.Label

End Class
