Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.TS_MenuItem_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.TS_MenuItem_File_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SampleA_TsmiVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.Display_screen_No_1 = New System.Windows.Forms.GroupBox()
        Me.Chk_MotorFree_Screen_No1 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Lab_SPG_Screen_No1 = New System.Windows.Forms.Label()
        Me.Btn_Start_RST_Screen_No1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Btn_Set_SPD_Screen_No1 = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Txt_RSD_Screen_No1 = New System.Windows.Forms.TextBox()
        Me.Btn_Stop_SST_Screen_No1 = New System.Windows.Forms.Button()
        Me.Btn_Start_CNTp_Screen_No1 = New System.Windows.Forms.Button()
        Me.Btn_Start_CNTm_Screen_No1 = New System.Windows.Forms.Button()
        Me.Btn_Start_HOM_Screen_No1 = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Btn_Start_INC_Screen_No1 = New System.Windows.Forms.Button()
        Me.Btn_Start_ABS_Screen_No1 = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Txt_INC_Screen_No1 = New System.Windows.Forms.TextBox()
        Me.Txt_ABS_Screen_No1 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Lbl_Screen_No1_INC_DriveGray = New System.Windows.Forms.Label()
        Me.Lbl_Screen_No1_CNT_DriveGray = New System.Windows.Forms.Label()
        Me.Lbl_Screen_No1_HOM_DriveGray = New System.Windows.Forms.Label()
        Me.Lbl_Screen_No1_INC_DriveRed = New System.Windows.Forms.Label()
        Me.Lbl_Screen_No1_CNT_DriveRed = New System.Windows.Forms.Label()
        Me.Lbl_Screen_No1_HOM_DriveRed = New System.Windows.Forms.Label()
        Me.Lbl_Screen_No1_ABS_DriveGray = New System.Windows.Forms.Label()
        Me.Lbl_Screen_No1_ABS_DriveRed = New System.Windows.Forms.Label()
        Me.Lbl_Screen_No1DriveXGray = New System.Windows.Forms.Label()
        Me.Lbl_Screen_No1DriveXRed = New System.Windows.Forms.Label()
        Me.Lab_RRP_Screen_No1 = New System.Windows.Forms.Label()
        Me.Lab_RLP_Screen_No1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Lab_UnitStatus_Screen_No1 = New System.Windows.Forms.Label()
        Me.Lbl_Screen_No1_HLMTP_DriveGray = New System.Windows.Forms.Label()
        Me.Lbl_Screen_No1_HLMTM_DriveGray = New System.Windows.Forms.Label()
        Me.Lbl_Screen_No1_HLMTP_DriveRed = New System.Windows.Forms.Label()
        Me.Lbl_Screen_No1_HLMTM_DriveRed = New System.Windows.Forms.Label()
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
        Me.MenuStrip1.Size = New System.Drawing.Size(464, 24)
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
        Me.SampleA_TsmiVersion.Text = "MD5130D Sample C バージョン情報"
        '
        'Display_screen_No_1
        '
        Me.Display_screen_No_1.Controls.Add(Me.Chk_MotorFree_Screen_No1)
        Me.Display_screen_No_1.Controls.Add(Me.Label14)
        Me.Display_screen_No_1.Controls.Add(Me.Label3)
        Me.Display_screen_No_1.Controls.Add(Me.Label26)
        Me.Display_screen_No_1.Controls.Add(Me.Lab_SPG_Screen_No1)
        Me.Display_screen_No_1.Controls.Add(Me.Btn_Start_RST_Screen_No1)
        Me.Display_screen_No_1.Controls.Add(Me.GroupBox1)
        Me.Display_screen_No_1.Controls.Add(Me.Lab_RRP_Screen_No1)
        Me.Display_screen_No_1.Controls.Add(Me.Lab_RLP_Screen_No1)
        Me.Display_screen_No_1.Controls.Add(Me.Label7)
        Me.Display_screen_No_1.Controls.Add(Me.Label6)
        Me.Display_screen_No_1.Controls.Add(Me.Lab_UnitStatus_Screen_No1)
        Me.Display_screen_No_1.Controls.Add(Me.Lbl_Screen_No1_HLMTP_DriveGray)
        Me.Display_screen_No_1.Controls.Add(Me.Lbl_Screen_No1_HLMTM_DriveGray)
        Me.Display_screen_No_1.Controls.Add(Me.Lbl_Screen_No1_HLMTP_DriveRed)
        Me.Display_screen_No_1.Controls.Add(Me.Lbl_Screen_No1_HLMTM_DriveRed)
        Me.Display_screen_No_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Display_screen_No_1.Location = New System.Drawing.Point(1, 27)
        Me.Display_screen_No_1.Name = "Display_screen_No_1"
        Me.Display_screen_No_1.Size = New System.Drawing.Size(462, 349)
        Me.Display_screen_No_1.TabIndex = 1
        Me.Display_screen_No_1.TabStop = False
        '
        'Chk_MotorFree_Screen_No1
        '
        Me.Chk_MotorFree_Screen_No1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Chk_MotorFree_Screen_No1.BackColor = System.Drawing.SystemColors.Control
        Me.Chk_MotorFree_Screen_No1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk_MotorFree_Screen_No1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk_MotorFree_Screen_No1.Location = New System.Drawing.Point(355, 218)
        Me.Chk_MotorFree_Screen_No1.Name = "Chk_MotorFree_Screen_No1"
        Me.Chk_MotorFree_Screen_No1.Size = New System.Drawing.Size(75, 25)
        Me.Chk_MotorFree_Screen_No1.TabIndex = 101
        Me.Chk_MotorFree_Screen_No1.Text = "Motor Free"
        Me.Chk_MotorFree_Screen_No1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Chk_MotorFree_Screen_No1.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(391, 60)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 12)
        Me.Label14.TabIndex = 123
        Me.Label14.Text = "LMT-エラー"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(391, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 120
        Me.Label3.Text = "LMT+エラー"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(238, 23)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(90, 14)
        Me.Label26.TabIndex = 117
        Me.Label26.Text = "スピード(pps)"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lab_SPG_Screen_No1
        '
        Me.Lab_SPG_Screen_No1.BackColor = System.Drawing.Color.White
        Me.Lab_SPG_Screen_No1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_SPG_Screen_No1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_SPG_Screen_No1.Location = New System.Drawing.Point(234, 40)
        Me.Lab_SPG_Screen_No1.Name = "Lab_SPG_Screen_No1"
        Me.Lab_SPG_Screen_No1.Size = New System.Drawing.Size(97, 20)
        Me.Lab_SPG_Screen_No1.TabIndex = 105
        Me.Lab_SPG_Screen_No1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btn_Start_RST_Screen_No1
        '
        Me.Btn_Start_RST_Screen_No1.Location = New System.Drawing.Point(355, 280)
        Me.Btn_Start_RST_Screen_No1.Name = "Btn_Start_RST_Screen_No1"
        Me.Btn_Start_RST_Screen_No1.Size = New System.Drawing.Size(75, 25)
        Me.Btn_Start_RST_Screen_No1.TabIndex = 104
        Me.Btn_Start_RST_Screen_No1.Text = "Reset"
        Me.Btn_Start_RST_Screen_No1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Btn_Set_SPD_Screen_No1)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Txt_RSD_Screen_No1)
        Me.GroupBox1.Controls.Add(Me.Btn_Stop_SST_Screen_No1)
        Me.GroupBox1.Controls.Add(Me.Btn_Start_CNTp_Screen_No1)
        Me.GroupBox1.Controls.Add(Me.Btn_Start_CNTm_Screen_No1)
        Me.GroupBox1.Controls.Add(Me.Btn_Start_HOM_Screen_No1)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Btn_Start_INC_Screen_No1)
        Me.GroupBox1.Controls.Add(Me.Btn_Start_ABS_Screen_No1)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Txt_INC_Screen_No1)
        Me.GroupBox1.Controls.Add(Me.Txt_ABS_Screen_No1)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Lbl_Screen_No1_INC_DriveGray)
        Me.GroupBox1.Controls.Add(Me.Lbl_Screen_No1_CNT_DriveGray)
        Me.GroupBox1.Controls.Add(Me.Lbl_Screen_No1_HOM_DriveGray)
        Me.GroupBox1.Controls.Add(Me.Lbl_Screen_No1_INC_DriveRed)
        Me.GroupBox1.Controls.Add(Me.Lbl_Screen_No1_CNT_DriveRed)
        Me.GroupBox1.Controls.Add(Me.Lbl_Screen_No1_HOM_DriveRed)
        Me.GroupBox1.Controls.Add(Me.Lbl_Screen_No1_ABS_DriveGray)
        Me.GroupBox1.Controls.Add(Me.Lbl_Screen_No1_ABS_DriveRed)
        Me.GroupBox1.Controls.Add(Me.Lbl_Screen_No1DriveXGray)
        Me.GroupBox1.Controls.Add(Me.Lbl_Screen_No1DriveXRed)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 77)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(326, 236)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "モータ回転"
        '
        'Btn_Set_SPD_Screen_No1
        '
        Me.Btn_Set_SPD_Screen_No1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Set_SPD_Screen_No1.Location = New System.Drawing.Point(242, 38)
        Me.Btn_Set_SPD_Screen_No1.Name = "Btn_Set_SPD_Screen_No1"
        Me.Btn_Set_SPD_Screen_No1.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Set_SPD_Screen_No1.TabIndex = 117
        Me.Btn_Set_SPD_Screen_No1.Text = "設定"
        Me.Btn_Set_SPD_Screen_No1.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(124, 22)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(120, 14)
        Me.Label24.TabIndex = 116
        Me.Label24.Text = "スピード設定(pps)"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Txt_RSD_Screen_No1
        '
        Me.Txt_RSD_Screen_No1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_RSD_Screen_No1.Location = New System.Drawing.Point(127, 39)
        Me.Txt_RSD_Screen_No1.MaxLength = 13
        Me.Txt_RSD_Screen_No1.Name = "Txt_RSD_Screen_No1"
        Me.Txt_RSD_Screen_No1.Size = New System.Drawing.Size(110, 19)
        Me.Txt_RSD_Screen_No1.TabIndex = 115
        Me.Txt_RSD_Screen_No1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Btn_Stop_SST_Screen_No1
        '
        Me.Btn_Stop_SST_Screen_No1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Stop_SST_Screen_No1.Location = New System.Drawing.Point(242, 205)
        Me.Btn_Stop_SST_Screen_No1.Name = "Btn_Stop_SST_Screen_No1"
        Me.Btn_Stop_SST_Screen_No1.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Stop_SST_Screen_No1.TabIndex = 21
        Me.Btn_Stop_SST_Screen_No1.Text = "停止"
        Me.Btn_Stop_SST_Screen_No1.UseVisualStyleBackColor = True
        '
        'Btn_Start_CNTp_Screen_No1
        '
        Me.Btn_Start_CNTp_Screen_No1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start_CNTp_Screen_No1.Location = New System.Drawing.Point(207, 168)
        Me.Btn_Start_CNTp_Screen_No1.Name = "Btn_Start_CNTp_Screen_No1"
        Me.Btn_Start_CNTp_Screen_No1.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Start_CNTp_Screen_No1.TabIndex = 20
        Me.Btn_Start_CNTp_Screen_No1.Text = "＋方向開始"
        Me.Btn_Start_CNTp_Screen_No1.UseVisualStyleBackColor = True
        '
        'Btn_Start_CNTm_Screen_No1
        '
        Me.Btn_Start_CNTm_Screen_No1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start_CNTm_Screen_No1.Location = New System.Drawing.Point(127, 168)
        Me.Btn_Start_CNTm_Screen_No1.Name = "Btn_Start_CNTm_Screen_No1"
        Me.Btn_Start_CNTm_Screen_No1.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Start_CNTm_Screen_No1.TabIndex = 19
        Me.Btn_Start_CNTm_Screen_No1.Text = "－方向開始"
        Me.Btn_Start_CNTm_Screen_No1.UseVisualStyleBackColor = True
        '
        'Btn_Start_HOM_Screen_No1
        '
        Me.Btn_Start_HOM_Screen_No1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start_HOM_Screen_No1.Location = New System.Drawing.Point(127, 197)
        Me.Btn_Start_HOM_Screen_No1.Name = "Btn_Start_HOM_Screen_No1"
        Me.Btn_Start_HOM_Screen_No1.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Start_HOM_Screen_No1.TabIndex = 18
        Me.Btn_Start_HOM_Screen_No1.Text = "開始"
        Me.Btn_Start_HOM_Screen_No1.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(37, 201)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 12)
        Me.Label22.TabIndex = 17
        Me.Label22.Text = "自動原点出し"
        '
        'Btn_Start_INC_Screen_No1
        '
        Me.Btn_Start_INC_Screen_No1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start_INC_Screen_No1.Location = New System.Drawing.Point(242, 138)
        Me.Btn_Start_INC_Screen_No1.Name = "Btn_Start_INC_Screen_No1"
        Me.Btn_Start_INC_Screen_No1.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Start_INC_Screen_No1.TabIndex = 16
        Me.Btn_Start_INC_Screen_No1.Text = "開始"
        Me.Btn_Start_INC_Screen_No1.UseVisualStyleBackColor = True
        '
        'Btn_Start_ABS_Screen_No1
        '
        Me.Btn_Start_ABS_Screen_No1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start_ABS_Screen_No1.Location = New System.Drawing.Point(242, 107)
        Me.Btn_Start_ABS_Screen_No1.Name = "Btn_Start_ABS_Screen_No1"
        Me.Btn_Start_ABS_Screen_No1.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Start_ABS_Screen_No1.TabIndex = 15
        Me.Btn_Start_ABS_Screen_No1.Text = "開始"
        Me.Btn_Start_ABS_Screen_No1.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(126, 91)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(90, 14)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "[移動パルス数]"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt_INC_Screen_No1
        '
        Me.Txt_INC_Screen_No1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_INC_Screen_No1.Location = New System.Drawing.Point(127, 139)
        Me.Txt_INC_Screen_No1.MaxLength = 13
        Me.Txt_INC_Screen_No1.Name = "Txt_INC_Screen_No1"
        Me.Txt_INC_Screen_No1.Size = New System.Drawing.Size(110, 19)
        Me.Txt_INC_Screen_No1.TabIndex = 13
        Me.Txt_INC_Screen_No1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_ABS_Screen_No1
        '
        Me.Txt_ABS_Screen_No1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_ABS_Screen_No1.Location = New System.Drawing.Point(127, 108)
        Me.Txt_ABS_Screen_No1.MaxLength = 13
        Me.Txt_ABS_Screen_No1.Name = "Txt_ABS_Screen_No1"
        Me.Txt_ABS_Screen_No1.Size = New System.Drawing.Size(110, 19)
        Me.Txt_ABS_Screen_No1.TabIndex = 12
        Me.Txt_ABS_Screen_No1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(37, 171)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "連続移動"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(37, 141)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(77, 12)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "相対位置移動"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(37, 111)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 12)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "絶対位置移動"
        '
        'Lbl_Screen_No1_INC_DriveGray
        '
        Me.Lbl_Screen_No1_INC_DriveGray.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_Screen_No1_INC_DriveGray.Location = New System.Drawing.Point(11, 136)
        Me.Lbl_Screen_No1_INC_DriveGray.Name = "Lbl_Screen_No1_INC_DriveGray"
        Me.Lbl_Screen_No1_INC_DriveGray.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_Screen_No1_INC_DriveGray.TabIndex = 121
        '
        'Lbl_Screen_No1_CNT_DriveGray
        '
        Me.Lbl_Screen_No1_CNT_DriveGray.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_Screen_No1_CNT_DriveGray.Location = New System.Drawing.Point(11, 166)
        Me.Lbl_Screen_No1_CNT_DriveGray.Name = "Lbl_Screen_No1_CNT_DriveGray"
        Me.Lbl_Screen_No1_CNT_DriveGray.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_Screen_No1_CNT_DriveGray.TabIndex = 123
        '
        'Lbl_Screen_No1_HOM_DriveGray
        '
        Me.Lbl_Screen_No1_HOM_DriveGray.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_Screen_No1_HOM_DriveGray.Location = New System.Drawing.Point(11, 197)
        Me.Lbl_Screen_No1_HOM_DriveGray.Name = "Lbl_Screen_No1_HOM_DriveGray"
        Me.Lbl_Screen_No1_HOM_DriveGray.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_Screen_No1_HOM_DriveGray.TabIndex = 125
        '
        'Lbl_Screen_No1_INC_DriveRed
        '
        Me.Lbl_Screen_No1_INC_DriveRed.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_Screen_No1_INC_DriveRed.Location = New System.Drawing.Point(11, 136)
        Me.Lbl_Screen_No1_INC_DriveRed.Name = "Lbl_Screen_No1_INC_DriveRed"
        Me.Lbl_Screen_No1_INC_DriveRed.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_Screen_No1_INC_DriveRed.TabIndex = 122
        '
        'Lbl_Screen_No1_CNT_DriveRed
        '
        Me.Lbl_Screen_No1_CNT_DriveRed.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_Screen_No1_CNT_DriveRed.Location = New System.Drawing.Point(11, 166)
        Me.Lbl_Screen_No1_CNT_DriveRed.Name = "Lbl_Screen_No1_CNT_DriveRed"
        Me.Lbl_Screen_No1_CNT_DriveRed.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_Screen_No1_CNT_DriveRed.TabIndex = 124
        '
        'Lbl_Screen_No1_HOM_DriveRed
        '
        Me.Lbl_Screen_No1_HOM_DriveRed.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_Screen_No1_HOM_DriveRed.Location = New System.Drawing.Point(11, 197)
        Me.Lbl_Screen_No1_HOM_DriveRed.Name = "Lbl_Screen_No1_HOM_DriveRed"
        Me.Lbl_Screen_No1_HOM_DriveRed.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_Screen_No1_HOM_DriveRed.TabIndex = 126
        '
        'Lbl_Screen_No1_ABS_DriveGray
        '
        Me.Lbl_Screen_No1_ABS_DriveGray.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_Screen_No1_ABS_DriveGray.Location = New System.Drawing.Point(11, 106)
        Me.Lbl_Screen_No1_ABS_DriveGray.Name = "Lbl_Screen_No1_ABS_DriveGray"
        Me.Lbl_Screen_No1_ABS_DriveGray.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_Screen_No1_ABS_DriveGray.TabIndex = 119
        '
        'Lbl_Screen_No1_ABS_DriveRed
        '
        Me.Lbl_Screen_No1_ABS_DriveRed.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_Screen_No1_ABS_DriveRed.Location = New System.Drawing.Point(11, 106)
        Me.Lbl_Screen_No1_ABS_DriveRed.Name = "Lbl_Screen_No1_ABS_DriveRed"
        Me.Lbl_Screen_No1_ABS_DriveRed.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_Screen_No1_ABS_DriveRed.TabIndex = 120
        '
        'Lbl_Screen_No1DriveXGray
        '
        Me.Lbl_Screen_No1DriveXGray.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_Screen_No1DriveXGray.Location = New System.Drawing.Point(11, 16)
        Me.Lbl_Screen_No1DriveXGray.Name = "Lbl_Screen_No1DriveXGray"
        Me.Lbl_Screen_No1DriveXGray.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_Screen_No1DriveXGray.TabIndex = 114
        '
        'Lbl_Screen_No1DriveXRed
        '
        Me.Lbl_Screen_No1DriveXRed.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_Screen_No1DriveXRed.Location = New System.Drawing.Point(11, 16)
        Me.Lbl_Screen_No1DriveXRed.Name = "Lbl_Screen_No1DriveXRed"
        Me.Lbl_Screen_No1DriveXRed.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_Screen_No1DriveXRed.TabIndex = 118
        '
        'Lab_RRP_Screen_No1
        '
        Me.Lab_RRP_Screen_No1.BackColor = System.Drawing.Color.White
        Me.Lab_RRP_Screen_No1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_RRP_Screen_No1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_RRP_Screen_No1.Location = New System.Drawing.Point(127, 40)
        Me.Lab_RRP_Screen_No1.Name = "Lab_RRP_Screen_No1"
        Me.Lab_RRP_Screen_No1.Size = New System.Drawing.Size(97, 20)
        Me.Lab_RRP_Screen_No1.TabIndex = 8
        Me.Lab_RRP_Screen_No1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lab_RLP_Screen_No1
        '
        Me.Lab_RLP_Screen_No1.BackColor = System.Drawing.Color.White
        Me.Lab_RLP_Screen_No1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_RLP_Screen_No1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_RLP_Screen_No1.Location = New System.Drawing.Point(19, 40)
        Me.Lab_RLP_Screen_No1.Name = "Lab_RLP_Screen_No1"
        Me.Lab_RLP_Screen_No1.Size = New System.Drawing.Size(97, 20)
        Me.Lab_RLP_Screen_No1.TabIndex = 7
        Me.Lab_RLP_Screen_No1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(130, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 14)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "実位置"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(23, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 14)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "論理位置"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lab_UnitStatus_Screen_No1
        '
        Me.Lab_UnitStatus_Screen_No1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_UnitStatus_Screen_No1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_UnitStatus_Screen_No1.ForeColor = System.Drawing.Color.Red
        Me.Lab_UnitStatus_Screen_No1.Location = New System.Drawing.Point(10, 323)
        Me.Lab_UnitStatus_Screen_No1.Name = "Lab_UnitStatus_Screen_No1"
        Me.Lab_UnitStatus_Screen_No1.Size = New System.Drawing.Size(443, 18)
        Me.Lab_UnitStatus_Screen_No1.TabIndex = 2
        Me.Lab_UnitStatus_Screen_No1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Screen_No1_HLMTP_DriveGray
        '
        Me.Lbl_Screen_No1_HLMTP_DriveGray.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_Screen_No1_HLMTP_DriveGray.Location = New System.Drawing.Point(365, 25)
        Me.Lbl_Screen_No1_HLMTP_DriveGray.Name = "Lbl_Screen_No1_HLMTP_DriveGray"
        Me.Lbl_Screen_No1_HLMTP_DriveGray.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_Screen_No1_HLMTP_DriveGray.TabIndex = 121
        '
        'Lbl_Screen_No1_HLMTM_DriveGray
        '
        Me.Lbl_Screen_No1_HLMTM_DriveGray.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_Screen_No1_HLMTM_DriveGray.Location = New System.Drawing.Point(365, 56)
        Me.Lbl_Screen_No1_HLMTM_DriveGray.Name = "Lbl_Screen_No1_HLMTM_DriveGray"
        Me.Lbl_Screen_No1_HLMTM_DriveGray.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_Screen_No1_HLMTM_DriveGray.TabIndex = 124
        '
        'Lbl_Screen_No1_HLMTP_DriveRed
        '
        Me.Lbl_Screen_No1_HLMTP_DriveRed.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_Screen_No1_HLMTP_DriveRed.Location = New System.Drawing.Point(365, 25)
        Me.Lbl_Screen_No1_HLMTP_DriveRed.Name = "Lbl_Screen_No1_HLMTP_DriveRed"
        Me.Lbl_Screen_No1_HLMTP_DriveRed.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_Screen_No1_HLMTP_DriveRed.TabIndex = 122
        Me.Lbl_Screen_No1_HLMTP_DriveRed.Visible = False
        '
        'Lbl_Screen_No1_HLMTM_DriveRed
        '
        Me.Lbl_Screen_No1_HLMTM_DriveRed.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_Screen_No1_HLMTM_DriveRed.Location = New System.Drawing.Point(365, 56)
        Me.Lbl_Screen_No1_HLMTM_DriveRed.Name = "Lbl_Screen_No1_HLMTM_DriveRed"
        Me.Lbl_Screen_No1_HLMTM_DriveRed.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_Screen_No1_HLMTM_DriveRed.TabIndex = 125
        Me.Lbl_Screen_No1_HLMTM_DriveRed.Visible = False
        '
        'MD5130D_AP_Sample_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(464, 376)
        Me.Controls.Add(Me.Display_screen_No_1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "MD5130D_AP_Sample_main"
        Me.Text = "MD5130D VB.NET Sample C"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Display_screen_No_1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
