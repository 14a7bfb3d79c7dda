Partial Class MD5230D_AP_Sample_main
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.TS_MenuItem_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.TS_MenuItem_File_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SampleA_TsmiVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.Display_X = New System.Windows.Forms.GroupBox()
        Me.Chk_MotorFree_X = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Lab_SPG_X = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Btn_Set_SPD_X = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Txt_SPD_X = New System.Windows.Forms.TextBox()
        Me.Btn_Stop_SST_X = New System.Windows.Forms.Button()
        Me.Btn_Start_CNTp_X = New System.Windows.Forms.Button()
        Me.Btn_Start_CNTm_X = New System.Windows.Forms.Button()
        Me.Btn_Start_HOM_X = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Btn_Start_INC_X = New System.Windows.Forms.Button()
        Me.Btn_Start_ABS_X = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Txt_INC_X = New System.Windows.Forms.TextBox()
        Me.Txt_ABS_X = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Lbl_DriveXGray = New System.Windows.Forms.Label()
        Me.Lbl_DriveXRed = New System.Windows.Forms.Label()
        Me.Lbl_ABS_DriveGrayX = New System.Windows.Forms.Label()
        Me.Lbl_INC_DriveGrayX = New System.Windows.Forms.Label()
        Me.Lbl_CNT_DriveGrayX = New System.Windows.Forms.Label()
        Me.Lbl_HOM_DriveGrayX = New System.Windows.Forms.Label()
        Me.Lbl_HOM_DriveRedX = New System.Windows.Forms.Label()
        Me.Lbl_CNT_DriveRedX = New System.Windows.Forms.Label()
        Me.Lbl_INC_DriveRedX = New System.Windows.Forms.Label()
        Me.Lbl_ABS_DriveRedX = New System.Windows.Forms.Label()
        Me.Lab_RRP_X = New System.Windows.Forms.Label()
        Me.Lab_RLP_X = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Lab_UnitStatus_X = New System.Windows.Forms.Label()
        Me.Lbl_HLMTP_DriveXGray = New System.Windows.Forms.Label()
        Me.Lbl_HLMTM_DriveXGray = New System.Windows.Forms.Label()
        Me.Lbl_HLMTP_DriveXRed = New System.Windows.Forms.Label()
        Me.Lbl_HLMTM_DriveXRed = New System.Windows.Forms.Label()
        Me.Btn_Start_RST = New System.Windows.Forms.Button()
        Me.Timer_Screen_No_1 = New System.Windows.Forms.Timer(Me.components)
        Me.Display_Y = New System.Windows.Forms.GroupBox()
        Me.Chk_MotorFree_Y = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lab_SPG_Y = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Btn_Set_SPD_Y = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Txt_SPD_Y = New System.Windows.Forms.TextBox()
        Me.Btn_Stop_SST_Y = New System.Windows.Forms.Button()
        Me.Btn_Start_CNTp_Y = New System.Windows.Forms.Button()
        Me.Btn_Start_CNTm_Y = New System.Windows.Forms.Button()
        Me.Btn_Start_HOM_Y = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Btn_Start_INC_Y = New System.Windows.Forms.Button()
        Me.Btn_Start_ABS_Y = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Txt_INC_Y = New System.Windows.Forms.TextBox()
        Me.Txt_ABS_Y = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Lbl_DriveYGray = New System.Windows.Forms.Label()
        Me.Lbl_DriveYRed = New System.Windows.Forms.Label()
        Me.Lbl_ABS_DriveGrayY = New System.Windows.Forms.Label()
        Me.Lbl_INC_DriveGrayY = New System.Windows.Forms.Label()
        Me.Lbl_CNT_DriveGrayY = New System.Windows.Forms.Label()
        Me.Lbl_HOM_DriveGrayY = New System.Windows.Forms.Label()
        Me.Lbl_ABS_DriveRedY = New System.Windows.Forms.Label()
        Me.Lbl_INC_DriveRedY = New System.Windows.Forms.Label()
        Me.Lbl_CNT_DriveRedY = New System.Windows.Forms.Label()
        Me.Lbl_HOM_DriveRedY = New System.Windows.Forms.Label()
        Me.Lab_RRP_Y = New System.Windows.Forms.Label()
        Me.Lab_RLP_Y = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Lab_UnitStatus_Y = New System.Windows.Forms.Label()
        Me.Lbl_HLMTP_DriveYGray = New System.Windows.Forms.Label()
        Me.Lbl_HLMTM_DriveYGray = New System.Windows.Forms.Label()
        Me.Lbl_HLMTP_DriveYRed = New System.Windows.Forms.Label()
        Me.Lbl_HLMTM_DriveYRed = New System.Windows.Forms.Label()
        Me.Display_UnitName = New System.Windows.Forms.GroupBox()
        Me.MenuStrip1.SuspendLayout()
        Me.Display_X.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Display_Y.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Display_UnitName.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TS_MenuItem_File, Me.ヘルプHToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(991, 24)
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
        Me.SampleA_TsmiVersion.Text = "MD5230D Sample C バージョン情報"
        '
        'Display_X
        '
        Me.Display_X.Controls.Add(Me.Chk_MotorFree_X)
        Me.Display_X.Controls.Add(Me.Label14)
        Me.Display_X.Controls.Add(Me.Label3)
        Me.Display_X.Controls.Add(Me.Label26)
        Me.Display_X.Controls.Add(Me.Lab_SPG_X)
        Me.Display_X.Controls.Add(Me.GroupBox1)
        Me.Display_X.Controls.Add(Me.Lab_RRP_X)
        Me.Display_X.Controls.Add(Me.Lab_RLP_X)
        Me.Display_X.Controls.Add(Me.Label7)
        Me.Display_X.Controls.Add(Me.Label6)
        Me.Display_X.Controls.Add(Me.Lab_UnitStatus_X)
        Me.Display_X.Controls.Add(Me.Lbl_HLMTP_DriveXGray)
        Me.Display_X.Controls.Add(Me.Lbl_HLMTM_DriveXGray)
        Me.Display_X.Controls.Add(Me.Lbl_HLMTP_DriveXRed)
        Me.Display_X.Controls.Add(Me.Lbl_HLMTM_DriveXRed)
        Me.Display_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Display_X.Location = New System.Drawing.Point(13, 54)
        Me.Display_X.Name = "Display_X"
        Me.Display_X.Size = New System.Drawing.Size(476, 364)
        Me.Display_X.TabIndex = 1
        Me.Display_X.TabStop = False
        Me.Display_X.Text = "Ｘ軸"
        '
        'Chk_MotorFree_X
        '
        Me.Chk_MotorFree_X.Appearance = System.Windows.Forms.Appearance.Button
        Me.Chk_MotorFree_X.BackColor = System.Drawing.SystemColors.Control
        Me.Chk_MotorFree_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk_MotorFree_X.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk_MotorFree_X.Location = New System.Drawing.Point(355, 218)
        Me.Chk_MotorFree_X.Name = "Chk_MotorFree_X"
        Me.Chk_MotorFree_X.Size = New System.Drawing.Size(75, 25)
        Me.Chk_MotorFree_X.TabIndex = 101
        Me.Chk_MotorFree_X.Text = "Motor Free"
        Me.Chk_MotorFree_X.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Chk_MotorFree_X.UseVisualStyleBackColor = False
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
        'Lab_SPG_X
        '
        Me.Lab_SPG_X.BackColor = System.Drawing.SystemColors.Control
        Me.Lab_SPG_X.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_SPG_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_SPG_X.Location = New System.Drawing.Point(234, 40)
        Me.Lab_SPG_X.Name = "Lab_SPG_X"
        Me.Lab_SPG_X.Size = New System.Drawing.Size(97, 20)
        Me.Lab_SPG_X.TabIndex = 105
        Me.Lab_SPG_X.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Btn_Set_SPD_X)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Txt_SPD_X)
        Me.GroupBox1.Controls.Add(Me.Btn_Stop_SST_X)
        Me.GroupBox1.Controls.Add(Me.Btn_Start_CNTp_X)
        Me.GroupBox1.Controls.Add(Me.Btn_Start_CNTm_X)
        Me.GroupBox1.Controls.Add(Me.Btn_Start_HOM_X)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Btn_Start_INC_X)
        Me.GroupBox1.Controls.Add(Me.Btn_Start_ABS_X)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Txt_INC_X)
        Me.GroupBox1.Controls.Add(Me.Txt_ABS_X)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Lbl_DriveXGray)
        Me.GroupBox1.Controls.Add(Me.Lbl_DriveXRed)
        Me.GroupBox1.Controls.Add(Me.Lbl_ABS_DriveGrayX)
        Me.GroupBox1.Controls.Add(Me.Lbl_INC_DriveGrayX)
        Me.GroupBox1.Controls.Add(Me.Lbl_CNT_DriveGrayX)
        Me.GroupBox1.Controls.Add(Me.Lbl_HOM_DriveGrayX)
        Me.GroupBox1.Controls.Add(Me.Lbl_HOM_DriveRedX)
        Me.GroupBox1.Controls.Add(Me.Lbl_CNT_DriveRedX)
        Me.GroupBox1.Controls.Add(Me.Lbl_INC_DriveRedX)
        Me.GroupBox1.Controls.Add(Me.Lbl_ABS_DriveRedX)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 77)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(326, 236)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "モータ回転"
        '
        'Btn_Set_SPD_X
        '
        Me.Btn_Set_SPD_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Set_SPD_X.Location = New System.Drawing.Point(242, 38)
        Me.Btn_Set_SPD_X.Name = "Btn_Set_SPD_X"
        Me.Btn_Set_SPD_X.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Set_SPD_X.TabIndex = 117
        Me.Btn_Set_SPD_X.Text = "設定"
        Me.Btn_Set_SPD_X.UseVisualStyleBackColor = True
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
        'Txt_SPD_X
        '
        Me.Txt_SPD_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_SPD_X.Location = New System.Drawing.Point(127, 39)
        Me.Txt_SPD_X.MaxLength = 13
        Me.Txt_SPD_X.Name = "Txt_SPD_X"
        Me.Txt_SPD_X.Size = New System.Drawing.Size(110, 19)
        Me.Txt_SPD_X.TabIndex = 115
        Me.Txt_SPD_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Btn_Stop_SST_X
        '
        Me.Btn_Stop_SST_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Stop_SST_X.Location = New System.Drawing.Point(242, 205)
        Me.Btn_Stop_SST_X.Name = "Btn_Stop_SST_X"
        Me.Btn_Stop_SST_X.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Stop_SST_X.TabIndex = 21
        Me.Btn_Stop_SST_X.Text = "停止"
        Me.Btn_Stop_SST_X.UseVisualStyleBackColor = True
        '
        'Btn_Start_CNTp_X
        '
        Me.Btn_Start_CNTp_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start_CNTp_X.Location = New System.Drawing.Point(207, 168)
        Me.Btn_Start_CNTp_X.Name = "Btn_Start_CNTp_X"
        Me.Btn_Start_CNTp_X.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Start_CNTp_X.TabIndex = 20
        Me.Btn_Start_CNTp_X.Text = "＋方向開始"
        Me.Btn_Start_CNTp_X.UseVisualStyleBackColor = True
        '
        'Btn_Start_CNTm_X
        '
        Me.Btn_Start_CNTm_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start_CNTm_X.Location = New System.Drawing.Point(127, 168)
        Me.Btn_Start_CNTm_X.Name = "Btn_Start_CNTm_X"
        Me.Btn_Start_CNTm_X.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Start_CNTm_X.TabIndex = 19
        Me.Btn_Start_CNTm_X.Text = "－方向開始"
        Me.Btn_Start_CNTm_X.UseVisualStyleBackColor = True
        '
        'Btn_Start_HOM_X
        '
        Me.Btn_Start_HOM_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start_HOM_X.Location = New System.Drawing.Point(127, 197)
        Me.Btn_Start_HOM_X.Name = "Btn_Start_HOM_X"
        Me.Btn_Start_HOM_X.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Start_HOM_X.TabIndex = 18
        Me.Btn_Start_HOM_X.Text = "開始"
        Me.Btn_Start_HOM_X.UseVisualStyleBackColor = True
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
        'Btn_Start_INC_X
        '
        Me.Btn_Start_INC_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start_INC_X.Location = New System.Drawing.Point(242, 138)
        Me.Btn_Start_INC_X.Name = "Btn_Start_INC_X"
        Me.Btn_Start_INC_X.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Start_INC_X.TabIndex = 16
        Me.Btn_Start_INC_X.Text = "開始"
        Me.Btn_Start_INC_X.UseVisualStyleBackColor = True
        '
        'Btn_Start_ABS_X
        '
        Me.Btn_Start_ABS_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start_ABS_X.Location = New System.Drawing.Point(242, 107)
        Me.Btn_Start_ABS_X.Name = "Btn_Start_ABS_X"
        Me.Btn_Start_ABS_X.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Start_ABS_X.TabIndex = 15
        Me.Btn_Start_ABS_X.Text = "開始"
        Me.Btn_Start_ABS_X.UseVisualStyleBackColor = True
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
        'Txt_INC_X
        '
        Me.Txt_INC_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_INC_X.Location = New System.Drawing.Point(127, 139)
        Me.Txt_INC_X.MaxLength = 13
        Me.Txt_INC_X.Name = "Txt_INC_X"
        Me.Txt_INC_X.Size = New System.Drawing.Size(110, 19)
        Me.Txt_INC_X.TabIndex = 13
        Me.Txt_INC_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_ABS_X
        '
        Me.Txt_ABS_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_ABS_X.Location = New System.Drawing.Point(127, 108)
        Me.Txt_ABS_X.MaxLength = 13
        Me.Txt_ABS_X.Name = "Txt_ABS_X"
        Me.Txt_ABS_X.Size = New System.Drawing.Size(110, 19)
        Me.Txt_ABS_X.TabIndex = 12
        Me.Txt_ABS_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'Lbl_DriveXGray
        '
        Me.Lbl_DriveXGray.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_DriveXGray.Location = New System.Drawing.Point(11, 16)
        Me.Lbl_DriveXGray.Name = "Lbl_DriveXGray"
        Me.Lbl_DriveXGray.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_DriveXGray.TabIndex = 114
        '
        'Lbl_DriveXRed
        '
        Me.Lbl_DriveXRed.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_DriveXRed.Location = New System.Drawing.Point(11, 16)
        Me.Lbl_DriveXRed.Name = "Lbl_DriveXRed"
        Me.Lbl_DriveXRed.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_DriveXRed.TabIndex = 118
        '
        'Lbl_ABS_DriveGrayX
        '
        Me.Lbl_ABS_DriveGrayX.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_ABS_DriveGrayX.Location = New System.Drawing.Point(11, 106)
        Me.Lbl_ABS_DriveGrayX.Name = "Lbl_ABS_DriveGrayX"
        Me.Lbl_ABS_DriveGrayX.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_ABS_DriveGrayX.TabIndex = 119
        '
        'Lbl_INC_DriveGrayX
        '
        Me.Lbl_INC_DriveGrayX.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_INC_DriveGrayX.Location = New System.Drawing.Point(11, 136)
        Me.Lbl_INC_DriveGrayX.Name = "Lbl_INC_DriveGrayX"
        Me.Lbl_INC_DriveGrayX.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_INC_DriveGrayX.TabIndex = 121
        '
        'Lbl_CNT_DriveGrayX
        '
        Me.Lbl_CNT_DriveGrayX.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_CNT_DriveGrayX.Location = New System.Drawing.Point(11, 166)
        Me.Lbl_CNT_DriveGrayX.Name = "Lbl_CNT_DriveGrayX"
        Me.Lbl_CNT_DriveGrayX.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_CNT_DriveGrayX.TabIndex = 123
        '
        'Lbl_HOM_DriveGrayX
        '
        Me.Lbl_HOM_DriveGrayX.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_HOM_DriveGrayX.Location = New System.Drawing.Point(11, 197)
        Me.Lbl_HOM_DriveGrayX.Name = "Lbl_HOM_DriveGrayX"
        Me.Lbl_HOM_DriveGrayX.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_HOM_DriveGrayX.TabIndex = 125
        '
        'Lbl_HOM_DriveRedX
        '
        Me.Lbl_HOM_DriveRedX.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_HOM_DriveRedX.Location = New System.Drawing.Point(11, 197)
        Me.Lbl_HOM_DriveRedX.Name = "Lbl_HOM_DriveRedX"
        Me.Lbl_HOM_DriveRedX.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_HOM_DriveRedX.TabIndex = 126
        '
        'Lbl_CNT_DriveRedX
        '
        Me.Lbl_CNT_DriveRedX.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_CNT_DriveRedX.Location = New System.Drawing.Point(11, 166)
        Me.Lbl_CNT_DriveRedX.Name = "Lbl_CNT_DriveRedX"
        Me.Lbl_CNT_DriveRedX.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_CNT_DriveRedX.TabIndex = 124
        '
        'Lbl_INC_DriveRedX
        '
        Me.Lbl_INC_DriveRedX.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_INC_DriveRedX.Location = New System.Drawing.Point(11, 136)
        Me.Lbl_INC_DriveRedX.Name = "Lbl_INC_DriveRedX"
        Me.Lbl_INC_DriveRedX.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_INC_DriveRedX.TabIndex = 122
        '
        'Lbl_ABS_DriveRedX
        '
        Me.Lbl_ABS_DriveRedX.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_ABS_DriveRedX.Location = New System.Drawing.Point(11, 106)
        Me.Lbl_ABS_DriveRedX.Name = "Lbl_ABS_DriveRedX"
        Me.Lbl_ABS_DriveRedX.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_ABS_DriveRedX.TabIndex = 120
        '
        'Lab_RRP_X
        '
        Me.Lab_RRP_X.BackColor = System.Drawing.SystemColors.Control
        Me.Lab_RRP_X.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_RRP_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_RRP_X.Location = New System.Drawing.Point(127, 40)
        Me.Lab_RRP_X.Name = "Lab_RRP_X"
        Me.Lab_RRP_X.Size = New System.Drawing.Size(97, 20)
        Me.Lab_RRP_X.TabIndex = 8
        Me.Lab_RRP_X.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lab_RLP_X
        '
        Me.Lab_RLP_X.BackColor = System.Drawing.SystemColors.Control
        Me.Lab_RLP_X.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_RLP_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_RLP_X.Location = New System.Drawing.Point(19, 40)
        Me.Lab_RLP_X.Name = "Lab_RLP_X"
        Me.Lab_RLP_X.Size = New System.Drawing.Size(97, 20)
        Me.Lab_RLP_X.TabIndex = 7
        Me.Lab_RLP_X.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'Lab_UnitStatus_X
        '
        Me.Lab_UnitStatus_X.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_UnitStatus_X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_UnitStatus_X.ForeColor = System.Drawing.Color.Red
        Me.Lab_UnitStatus_X.Location = New System.Drawing.Point(10, 323)
        Me.Lab_UnitStatus_X.Name = "Lab_UnitStatus_X"
        Me.Lab_UnitStatus_X.Size = New System.Drawing.Size(443, 18)
        Me.Lab_UnitStatus_X.TabIndex = 2
        Me.Lab_UnitStatus_X.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_HLMTP_DriveXGray
        '
        Me.Lbl_HLMTP_DriveXGray.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_HLMTP_DriveXGray.Location = New System.Drawing.Point(365, 25)
        Me.Lbl_HLMTP_DriveXGray.Name = "Lbl_HLMTP_DriveXGray"
        Me.Lbl_HLMTP_DriveXGray.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_HLMTP_DriveXGray.TabIndex = 121
        '
        'Lbl_HLMTM_DriveXGray
        '
        Me.Lbl_HLMTM_DriveXGray.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_HLMTM_DriveXGray.Location = New System.Drawing.Point(365, 56)
        Me.Lbl_HLMTM_DriveXGray.Name = "Lbl_HLMTM_DriveXGray"
        Me.Lbl_HLMTM_DriveXGray.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_HLMTM_DriveXGray.TabIndex = 124
        '
        'Lbl_HLMTP_DriveXRed
        '
        Me.Lbl_HLMTP_DriveXRed.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_HLMTP_DriveXRed.Location = New System.Drawing.Point(365, 25)
        Me.Lbl_HLMTP_DriveXRed.Name = "Lbl_HLMTP_DriveXRed"
        Me.Lbl_HLMTP_DriveXRed.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_HLMTP_DriveXRed.TabIndex = 122
        Me.Lbl_HLMTP_DriveXRed.Visible = False
        '
        'Lbl_HLMTM_DriveXRed
        '
        Me.Lbl_HLMTM_DriveXRed.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_HLMTM_DriveXRed.Location = New System.Drawing.Point(365, 56)
        Me.Lbl_HLMTM_DriveXRed.Name = "Lbl_HLMTM_DriveXRed"
        Me.Lbl_HLMTM_DriveXRed.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_HLMTM_DriveXRed.TabIndex = 125
        Me.Lbl_HLMTM_DriveXRed.Visible = False
        '
        'Btn_Start_RST
        '
        Me.Btn_Start_RST.Location = New System.Drawing.Point(887, 22)
        Me.Btn_Start_RST.Name = "Btn_Start_RST"
        Me.Btn_Start_RST.Size = New System.Drawing.Size(75, 25)
        Me.Btn_Start_RST.TabIndex = 104
        Me.Btn_Start_RST.Text = "Reset"
        Me.Btn_Start_RST.UseVisualStyleBackColor = True
        '
        'Timer_Screen_No_1
        '
        '
        'Display_Y
        '
        Me.Display_Y.Controls.Add(Me.Chk_MotorFree_Y)
        Me.Display_Y.Controls.Add(Me.Label1)
        Me.Display_Y.Controls.Add(Me.Label2)
        Me.Display_Y.Controls.Add(Me.Label4)
        Me.Display_Y.Controls.Add(Me.Lab_SPG_Y)
        Me.Display_Y.Controls.Add(Me.GroupBox3)
        Me.Display_Y.Controls.Add(Me.Lab_RRP_Y)
        Me.Display_Y.Controls.Add(Me.Lab_RLP_Y)
        Me.Display_Y.Controls.Add(Me.Label34)
        Me.Display_Y.Controls.Add(Me.Label35)
        Me.Display_Y.Controls.Add(Me.Lab_UnitStatus_Y)
        Me.Display_Y.Controls.Add(Me.Lbl_HLMTP_DriveYGray)
        Me.Display_Y.Controls.Add(Me.Lbl_HLMTM_DriveYGray)
        Me.Display_Y.Controls.Add(Me.Lbl_HLMTP_DriveYRed)
        Me.Display_Y.Controls.Add(Me.Lbl_HLMTM_DriveYRed)
        Me.Display_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Display_Y.Location = New System.Drawing.Point(494, 54)
        Me.Display_Y.Name = "Display_Y"
        Me.Display_Y.Size = New System.Drawing.Size(476, 364)
        Me.Display_Y.TabIndex = 2
        Me.Display_Y.TabStop = False
        Me.Display_Y.Text = "Ｙ軸"
        '
        'Chk_MotorFree_Y
        '
        Me.Chk_MotorFree_Y.Appearance = System.Windows.Forms.Appearance.Button
        Me.Chk_MotorFree_Y.BackColor = System.Drawing.SystemColors.Control
        Me.Chk_MotorFree_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk_MotorFree_Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk_MotorFree_Y.Location = New System.Drawing.Point(355, 218)
        Me.Chk_MotorFree_Y.Name = "Chk_MotorFree_Y"
        Me.Chk_MotorFree_Y.Size = New System.Drawing.Size(75, 25)
        Me.Chk_MotorFree_Y.TabIndex = 101
        Me.Chk_MotorFree_Y.Text = "Motor Free"
        Me.Chk_MotorFree_Y.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Chk_MotorFree_Y.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(391, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "LMT-エラー"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(391, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 120
        Me.Label2.Text = "LMT+エラー"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(238, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 14)
        Me.Label4.TabIndex = 117
        Me.Label4.Text = "スピード(pps)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lab_SPG_Y
        '
        Me.Lab_SPG_Y.BackColor = System.Drawing.SystemColors.Control
        Me.Lab_SPG_Y.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_SPG_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_SPG_Y.Location = New System.Drawing.Point(234, 40)
        Me.Lab_SPG_Y.Name = "Lab_SPG_Y"
        Me.Lab_SPG_Y.Size = New System.Drawing.Size(97, 20)
        Me.Lab_SPG_Y.TabIndex = 105
        Me.Lab_SPG_Y.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Btn_Set_SPD_Y)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Txt_SPD_Y)
        Me.GroupBox3.Controls.Add(Me.Btn_Stop_SST_Y)
        Me.GroupBox3.Controls.Add(Me.Btn_Start_CNTp_Y)
        Me.GroupBox3.Controls.Add(Me.Btn_Start_CNTm_Y)
        Me.GroupBox3.Controls.Add(Me.Btn_Start_HOM_Y)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Btn_Start_INC_Y)
        Me.GroupBox3.Controls.Add(Me.Btn_Start_ABS_Y)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Txt_INC_Y)
        Me.GroupBox3.Controls.Add(Me.Txt_ABS_Y)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Lbl_DriveYGray)
        Me.GroupBox3.Controls.Add(Me.Lbl_DriveYRed)
        Me.GroupBox3.Controls.Add(Me.Lbl_ABS_DriveGrayY)
        Me.GroupBox3.Controls.Add(Me.Lbl_INC_DriveGrayY)
        Me.GroupBox3.Controls.Add(Me.Lbl_CNT_DriveGrayY)
        Me.GroupBox3.Controls.Add(Me.Lbl_HOM_DriveGrayY)
        Me.GroupBox3.Controls.Add(Me.Lbl_ABS_DriveRedY)
        Me.GroupBox3.Controls.Add(Me.Lbl_INC_DriveRedY)
        Me.GroupBox3.Controls.Add(Me.Lbl_CNT_DriveRedY)
        Me.GroupBox3.Controls.Add(Me.Lbl_HOM_DriveRedY)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 77)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(326, 236)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "モータ回転"
        '
        'Btn_Set_SPD_Y
        '
        Me.Btn_Set_SPD_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Set_SPD_Y.Location = New System.Drawing.Point(242, 38)
        Me.Btn_Set_SPD_Y.Name = "Btn_Set_SPD_Y"
        Me.Btn_Set_SPD_Y.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Set_SPD_Y.TabIndex = 117
        Me.Btn_Set_SPD_Y.Text = "設定"
        Me.Btn_Set_SPD_Y.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(124, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 14)
        Me.Label8.TabIndex = 116
        Me.Label8.Text = "スピード設定(pps)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Txt_SPD_Y
        '
        Me.Txt_SPD_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_SPD_Y.Location = New System.Drawing.Point(127, 39)
        Me.Txt_SPD_Y.MaxLength = 13
        Me.Txt_SPD_Y.Name = "Txt_SPD_Y"
        Me.Txt_SPD_Y.Size = New System.Drawing.Size(110, 19)
        Me.Txt_SPD_Y.TabIndex = 115
        Me.Txt_SPD_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Btn_Stop_SST_Y
        '
        Me.Btn_Stop_SST_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Stop_SST_Y.Location = New System.Drawing.Point(242, 205)
        Me.Btn_Stop_SST_Y.Name = "Btn_Stop_SST_Y"
        Me.Btn_Stop_SST_Y.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Stop_SST_Y.TabIndex = 21
        Me.Btn_Stop_SST_Y.Text = "停止"
        Me.Btn_Stop_SST_Y.UseVisualStyleBackColor = True
        '
        'Btn_Start_CNTp_Y
        '
        Me.Btn_Start_CNTp_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start_CNTp_Y.Location = New System.Drawing.Point(207, 168)
        Me.Btn_Start_CNTp_Y.Name = "Btn_Start_CNTp_Y"
        Me.Btn_Start_CNTp_Y.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Start_CNTp_Y.TabIndex = 20
        Me.Btn_Start_CNTp_Y.Text = "＋方向開始"
        Me.Btn_Start_CNTp_Y.UseVisualStyleBackColor = True
        '
        'Btn_Start_CNTm_Y
        '
        Me.Btn_Start_CNTm_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start_CNTm_Y.Location = New System.Drawing.Point(127, 168)
        Me.Btn_Start_CNTm_Y.Name = "Btn_Start_CNTm_Y"
        Me.Btn_Start_CNTm_Y.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Start_CNTm_Y.TabIndex = 19
        Me.Btn_Start_CNTm_Y.Text = "－方向開始"
        Me.Btn_Start_CNTm_Y.UseVisualStyleBackColor = True
        '
        'Btn_Start_HOM_Y
        '
        Me.Btn_Start_HOM_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start_HOM_Y.Location = New System.Drawing.Point(127, 197)
        Me.Btn_Start_HOM_Y.Name = "Btn_Start_HOM_Y"
        Me.Btn_Start_HOM_Y.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Start_HOM_Y.TabIndex = 18
        Me.Btn_Start_HOM_Y.Text = "開始"
        Me.Btn_Start_HOM_Y.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(37, 201)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 12)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "自動原点出し"
        '
        'Btn_Start_INC_Y
        '
        Me.Btn_Start_INC_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start_INC_Y.Location = New System.Drawing.Point(242, 138)
        Me.Btn_Start_INC_Y.Name = "Btn_Start_INC_Y"
        Me.Btn_Start_INC_Y.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Start_INC_Y.TabIndex = 16
        Me.Btn_Start_INC_Y.Text = "開始"
        Me.Btn_Start_INC_Y.UseVisualStyleBackColor = True
        '
        'Btn_Start_ABS_Y
        '
        Me.Btn_Start_ABS_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start_ABS_Y.Location = New System.Drawing.Point(242, 107)
        Me.Btn_Start_ABS_Y.Name = "Btn_Start_ABS_Y"
        Me.Btn_Start_ABS_Y.Size = New System.Drawing.Size(75, 21)
        Me.Btn_Start_ABS_Y.TabIndex = 15
        Me.Btn_Start_ABS_Y.Text = "開始"
        Me.Btn_Start_ABS_Y.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(126, 91)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 14)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "[移動パルス数]"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt_INC_Y
        '
        Me.Txt_INC_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_INC_Y.Location = New System.Drawing.Point(127, 139)
        Me.Txt_INC_Y.MaxLength = 13
        Me.Txt_INC_Y.Name = "Txt_INC_Y"
        Me.Txt_INC_Y.Size = New System.Drawing.Size(110, 19)
        Me.Txt_INC_Y.TabIndex = 13
        Me.Txt_INC_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_ABS_Y
        '
        Me.Txt_ABS_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_ABS_Y.Location = New System.Drawing.Point(127, 108)
        Me.Txt_ABS_Y.MaxLength = 13
        Me.Txt_ABS_Y.Name = "Txt_ABS_Y"
        Me.Txt_ABS_Y.Size = New System.Drawing.Size(110, 19)
        Me.Txt_ABS_Y.TabIndex = 12
        Me.Txt_ABS_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(37, 171)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "連続移動"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(37, 141)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 12)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "相対位置移動"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(37, 111)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 12)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "絶対位置移動"
        '
        'Lbl_DriveYGray
        '
        Me.Lbl_DriveYGray.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_DriveYGray.Location = New System.Drawing.Point(11, 16)
        Me.Lbl_DriveYGray.Name = "Lbl_DriveYGray"
        Me.Lbl_DriveYGray.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_DriveYGray.TabIndex = 114
        '
        'Lbl_DriveYRed
        '
        Me.Lbl_DriveYRed.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_DriveYRed.Location = New System.Drawing.Point(11, 16)
        Me.Lbl_DriveYRed.Name = "Lbl_DriveYRed"
        Me.Lbl_DriveYRed.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_DriveYRed.TabIndex = 118
        '
        'Lbl_ABS_DriveGrayY
        '
        Me.Lbl_ABS_DriveGrayY.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_ABS_DriveGrayY.Location = New System.Drawing.Point(11, 106)
        Me.Lbl_ABS_DriveGrayY.Name = "Lbl_ABS_DriveGrayY"
        Me.Lbl_ABS_DriveGrayY.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_ABS_DriveGrayY.TabIndex = 119
        '
        'Lbl_INC_DriveGrayY
        '
        Me.Lbl_INC_DriveGrayY.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_INC_DriveGrayY.Location = New System.Drawing.Point(11, 136)
        Me.Lbl_INC_DriveGrayY.Name = "Lbl_INC_DriveGrayY"
        Me.Lbl_INC_DriveGrayY.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_INC_DriveGrayY.TabIndex = 121
        '
        'Lbl_CNT_DriveGrayY
        '
        Me.Lbl_CNT_DriveGrayY.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_CNT_DriveGrayY.Location = New System.Drawing.Point(11, 166)
        Me.Lbl_CNT_DriveGrayY.Name = "Lbl_CNT_DriveGrayY"
        Me.Lbl_CNT_DriveGrayY.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_CNT_DriveGrayY.TabIndex = 123
        '
        'Lbl_HOM_DriveGrayY
        '
        Me.Lbl_HOM_DriveGrayY.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_HOM_DriveGrayY.Location = New System.Drawing.Point(11, 197)
        Me.Lbl_HOM_DriveGrayY.Name = "Lbl_HOM_DriveGrayY"
        Me.Lbl_HOM_DriveGrayY.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_HOM_DriveGrayY.TabIndex = 125
        '
        'Lbl_ABS_DriveRedY
        '
        Me.Lbl_ABS_DriveRedY.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_ABS_DriveRedY.Location = New System.Drawing.Point(11, 106)
        Me.Lbl_ABS_DriveRedY.Name = "Lbl_ABS_DriveRedY"
        Me.Lbl_ABS_DriveRedY.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_ABS_DriveRedY.TabIndex = 120
        '
        'Lbl_INC_DriveRedY
        '
        Me.Lbl_INC_DriveRedY.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_INC_DriveRedY.Location = New System.Drawing.Point(11, 136)
        Me.Lbl_INC_DriveRedY.Name = "Lbl_INC_DriveRedY"
        Me.Lbl_INC_DriveRedY.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_INC_DriveRedY.TabIndex = 122
        '
        'Lbl_CNT_DriveRedY
        '
        Me.Lbl_CNT_DriveRedY.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_CNT_DriveRedY.Location = New System.Drawing.Point(11, 166)
        Me.Lbl_CNT_DriveRedY.Name = "Lbl_CNT_DriveRedY"
        Me.Lbl_CNT_DriveRedY.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_CNT_DriveRedY.TabIndex = 124
        '
        'Lbl_HOM_DriveRedY
        '
        Me.Lbl_HOM_DriveRedY.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_HOM_DriveRedY.Location = New System.Drawing.Point(11, 197)
        Me.Lbl_HOM_DriveRedY.Name = "Lbl_HOM_DriveRedY"
        Me.Lbl_HOM_DriveRedY.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_HOM_DriveRedY.TabIndex = 126
        '
        'Lab_RRP_Y
        '
        Me.Lab_RRP_Y.BackColor = System.Drawing.SystemColors.Control
        Me.Lab_RRP_Y.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_RRP_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_RRP_Y.Location = New System.Drawing.Point(127, 40)
        Me.Lab_RRP_Y.Name = "Lab_RRP_Y"
        Me.Lab_RRP_Y.Size = New System.Drawing.Size(97, 20)
        Me.Lab_RRP_Y.TabIndex = 8
        Me.Lab_RRP_Y.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lab_RLP_Y
        '
        Me.Lab_RLP_Y.BackColor = System.Drawing.SystemColors.Control
        Me.Lab_RLP_Y.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_RLP_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_RLP_Y.Location = New System.Drawing.Point(19, 40)
        Me.Lab_RLP_Y.Name = "Lab_RLP_Y"
        Me.Lab_RLP_Y.Size = New System.Drawing.Size(97, 20)
        Me.Lab_RLP_Y.TabIndex = 7
        Me.Lab_RLP_Y.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(130, 23)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(90, 14)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = "実位置"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(23, 23)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(90, 14)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "論理位置"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lab_UnitStatus_Y
        '
        Me.Lab_UnitStatus_Y.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_UnitStatus_Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lab_UnitStatus_Y.ForeColor = System.Drawing.Color.Red
        Me.Lab_UnitStatus_Y.Location = New System.Drawing.Point(10, 323)
        Me.Lab_UnitStatus_Y.Name = "Lab_UnitStatus_Y"
        Me.Lab_UnitStatus_Y.Size = New System.Drawing.Size(443, 18)
        Me.Lab_UnitStatus_Y.TabIndex = 2
        Me.Lab_UnitStatus_Y.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_HLMTP_DriveYGray
        '
        Me.Lbl_HLMTP_DriveYGray.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_HLMTP_DriveYGray.Location = New System.Drawing.Point(365, 25)
        Me.Lbl_HLMTP_DriveYGray.Name = "Lbl_HLMTP_DriveYGray"
        Me.Lbl_HLMTP_DriveYGray.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_HLMTP_DriveYGray.TabIndex = 121
        '
        'Lbl_HLMTM_DriveYGray
        '
        Me.Lbl_HLMTM_DriveYGray.Image = My.Resources.Resources.ConditionGray1
        Me.Lbl_HLMTM_DriveYGray.Location = New System.Drawing.Point(365, 56)
        Me.Lbl_HLMTM_DriveYGray.Name = "Lbl_HLMTM_DriveYGray"
        Me.Lbl_HLMTM_DriveYGray.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_HLMTM_DriveYGray.TabIndex = 124
        '
        'Lbl_HLMTP_DriveYRed
        '
        Me.Lbl_HLMTP_DriveYRed.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_HLMTP_DriveYRed.Location = New System.Drawing.Point(365, 25)
        Me.Lbl_HLMTP_DriveYRed.Name = "Lbl_HLMTP_DriveYRed"
        Me.Lbl_HLMTP_DriveYRed.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_HLMTP_DriveYRed.TabIndex = 122
        Me.Lbl_HLMTP_DriveYRed.Visible = False
        '
        'Lbl_HLMTM_DriveYRed
        '
        Me.Lbl_HLMTM_DriveYRed.Image = My.Resources.Resources.ConditionRed
        Me.Lbl_HLMTM_DriveYRed.Location = New System.Drawing.Point(365, 56)
        Me.Lbl_HLMTM_DriveYRed.Name = "Lbl_HLMTM_DriveYRed"
        Me.Lbl_HLMTM_DriveYRed.Size = New System.Drawing.Size(20, 20)
        Me.Lbl_HLMTM_DriveYRed.TabIndex = 125
        Me.Lbl_HLMTM_DriveYRed.Visible = False
        '
        'Display_UnitName
        '
        Me.Display_UnitName.Controls.Add(Me.Display_Y)
        Me.Display_UnitName.Controls.Add(Me.Display_X)
        Me.Display_UnitName.Controls.Add(Me.Btn_Start_RST)
        Me.Display_UnitName.Location = New System.Drawing.Point(4, 34)
        Me.Display_UnitName.Name = "Display_UnitName"
        Me.Display_UnitName.Size = New System.Drawing.Size(983, 426)
        Me.Display_UnitName.TabIndex = 3
        Me.Display_UnitName.TabStop = False
        '
        'MD5230D_AP_Sample_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(991, 470)
        Me.Controls.Add(Me.Display_UnitName)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "MD5230D_AP_Sample_main"
        Me.Text = "MD5230D VB.NET Sample C"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Display_X.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Display_Y.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Display_UnitName.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
