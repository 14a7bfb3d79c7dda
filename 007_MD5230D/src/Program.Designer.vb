Partial Class FrmProgram
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProgram))
        Me.DgvProgram = New System.Windows.Forms.DataGridView()
        Me.CmsProgram = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TsmiCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmiUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmiDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmbYAxis = New System.Windows.Forms.ComboBox()
        Me.CmbXAxis = New System.Windows.Forms.ComboBox()
        Me.GbxFile = New System.Windows.Forms.GroupBox()
        Me.BtnFileSave = New ButtonEx.ButtonEx()
        Me.BtnFileOpen = New ButtonEx.ButtonEx()
        Me.GbxEdit = New System.Windows.Forms.GroupBox()
        Me.BtnEditInsert = New ButtonEx.ButtonEx()
        Me.BtnEditDelete = New ButtonEx.ButtonEx()
        Me.BtnEditUndo = New ButtonEx.ButtonEx()
        Me.BtnEditPaste = New ButtonEx.ButtonEx()
        Me.BtnEditCopy = New ButtonEx.ButtonEx()
        Me.BtnEditCut = New ButtonEx.ButtonEx()
        Me.GbxRun = New System.Windows.Forms.GroupBox()
        Me.LblYAxisLabel = New System.Windows.Forms.Label()
        Me.RunY_CheckBox = New System.Windows.Forms.CheckBox()
        Me.RunX_CheckBox = New System.Windows.Forms.CheckBox()
        Me.BtnRunStop = New ButtonEx.ButtonEx()
        Me.BtnRunPause = New ButtonEx.ButtonEx()
        Me.BtnRunStep = New ButtonEx.ButtonEx()
        Me.BtnRunRun = New ButtonEx.ButtonEx()
        Me.LblYAxisOkGray = New System.Windows.Forms.Label()
        Me.LblXAxisOkGray = New System.Windows.Forms.Label()
        Me.LblYAxisOkRed = New System.Windows.Forms.Label()
        Me.LblXAxisOkRed = New System.Windows.Forms.Label()
        Me.LblXAxis = New System.Windows.Forms.Label()
        Me.LblXAxisLabel = New System.Windows.Forms.Label()
        Me.LblYAxis = New System.Windows.Forms.Label()
        Me.PnlMode = New System.Windows.Forms.Panel()
        Me.ChkTestModeRun = New System.Windows.Forms.CheckBox()
        Me.ChkModeEdit = New System.Windows.Forms.CheckBox()
        Me.ChkModeRun = New System.Windows.Forms.CheckBox()
        Me.PicEndPY = New System.Windows.Forms.Panel()
        Me.LblDspEndPYTitle = New System.Windows.Forms.Label()
        Me.LblDspEndPY = New System.Windows.Forms.Label()
        Me.PicEndPX = New System.Windows.Forms.Panel()
        Me.LblDspEndPX = New System.Windows.Forms.Label()
        Me.LblDspEndPXTitle = New System.Windows.Forms.Label()
        Me.PicTimerY = New System.Windows.Forms.Panel()
        Me.LblDspTimer3Y = New System.Windows.Forms.Label()
        Me.LblDspTimer2Y = New System.Windows.Forms.Label()
        Me.LblDspTimer1Y = New System.Windows.Forms.Label()
        Me.LblDspTimerYTitle = New System.Windows.Forms.Label()
        Me.PicTimerX = New System.Windows.Forms.Panel()
        Me.LblDspTimer3X = New System.Windows.Forms.Label()
        Me.LblDspTimer2X = New System.Windows.Forms.Label()
        Me.LblDspTimerXTitle = New System.Windows.Forms.Label()
        Me.LblDspTimer1X = New System.Windows.Forms.Label()
        Me.PicSpeedY = New System.Windows.Forms.Panel()
        Me.LblDspSpeed4Y = New System.Windows.Forms.Label()
        Me.LblDspSpeed3Y = New System.Windows.Forms.Label()
        Me.LblDspSpeed2Y = New System.Windows.Forms.Label()
        Me.LblDspSpeed1Y = New System.Windows.Forms.Label()
        Me.LblDspSpeedYTitle = New System.Windows.Forms.Label()
        Me.PicSpeedX = New System.Windows.Forms.Panel()
        Me.LblDspSpeed4X = New System.Windows.Forms.Label()
        Me.LblDspSpeed3X = New System.Windows.Forms.Label()
        Me.LblDspSpeed2X = New System.Windows.Forms.Label()
        Me.LblDspSpeed1X = New System.Windows.Forms.Label()
        Me.LblDspSpeedXTitle = New System.Windows.Forms.Label()
        Me.LblFileLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblCmX_Title = New System.Windows.Forms.Label()
        Me.LblCmY_Title = New System.Windows.Forms.Label()
        Me.GcZoom1 = New GrapeCity.Win.MultiTouch.GcZoom(Me.components)
        Me.GbxUnit = New System.Windows.Forms.GroupBox()
        Me.BtnListDownload = New ButtonEx.ButtonEx()
        Me.BtnListUpload = New ButtonEx.ButtonEx()
        Me.BtnListCheck = New ButtonEx.ButtonEx()
        Me.BtnFileClose = New ButtonEx.ButtonEx()
        Me.LblPrg_FileName = New System.Windows.Forms.TextBox()
        CType(Me.DgvProgram, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CmsProgram.SuspendLayout()
        Me.GbxFile.SuspendLayout()
        Me.GbxEdit.SuspendLayout()
        Me.GbxRun.SuspendLayout()
        Me.PnlMode.SuspendLayout()
        Me.PicEndPY.SuspendLayout()
        Me.PicEndPX.SuspendLayout()
        Me.PicTimerY.SuspendLayout()
        Me.PicTimerX.SuspendLayout()
        Me.PicSpeedY.SuspendLayout()
        Me.PicSpeedX.SuspendLayout()
        Me.GbxUnit.SuspendLayout()
        Me.SuspendLayout()
        '
        'DgvProgram
        '
        Me.DgvProgram.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DgvProgram.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvProgram.ContextMenuStrip = Me.CmsProgram
        Me.DgvProgram.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.DgvProgram.Location = New System.Drawing.Point(1, 26)
        Me.DgvProgram.Name = "DgvProgram"
        Me.DgvProgram.RowTemplate.Height = 21
        Me.DgvProgram.Size = New System.Drawing.Size(728, 406)
        Me.DgvProgram.TabIndex = 50
        '
        'CmsProgram
        '
        Me.CmsProgram.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmsProgram.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmiCut, Me.TsmiCopy, Me.TsmiPaste, Me.ToolStripSeparator1, Me.TsmiUndo, Me.ToolStripSeparator2, Me.TsmiDelete, Me.TsmiInsert})
        Me.CmsProgram.Name = "CmsProgram"
        Me.CmsProgram.Size = New System.Drawing.Size(177, 148)
        '
        'TsmiCut
        '
        Me.TsmiCut.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsmiCut.Name = "TsmiCut"
        Me.TsmiCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.TsmiCut.Size = New System.Drawing.Size(176, 22)
        Me.TsmiCut.Text = "Cut(&X)"
        '
        'TsmiCopy
        '
        Me.TsmiCopy.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsmiCopy.Name = "TsmiCopy"
        Me.TsmiCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.TsmiCopy.Size = New System.Drawing.Size(176, 22)
        Me.TsmiCopy.Text = "Copy(&C)"
        '
        'TsmiPaste
        '
        Me.TsmiPaste.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsmiPaste.Name = "TsmiPaste"
        Me.TsmiPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.TsmiPaste.Size = New System.Drawing.Size(176, 22)
        Me.TsmiPaste.Text = "Paste(&V)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(173, 6)
        '
        'TsmiUndo
        '
        Me.TsmiUndo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsmiUndo.Name = "TsmiUndo"
        Me.TsmiUndo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.TsmiUndo.Size = New System.Drawing.Size(176, 22)
        Me.TsmiUndo.Text = "Undo(&Z)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(173, 6)
        '
        'TsmiDelete
        '
        Me.TsmiDelete.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsmiDelete.Name = "TsmiDelete"
        Me.TsmiDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.TsmiDelete.Size = New System.Drawing.Size(176, 22)
        Me.TsmiDelete.Text = "Delete(&D)"
        '
        'TsmiInsert
        '
        Me.TsmiInsert.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsmiInsert.Name = "TsmiInsert"
        Me.TsmiInsert.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.TsmiInsert.Size = New System.Drawing.Size(176, 22)
        Me.TsmiInsert.Text = "Insert(&I)"
        '
        'CmbYAxis
        '
        Me.CmbYAxis.BackColor = System.Drawing.SystemColors.Window
        Me.CmbYAxis.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbYAxis.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbYAxis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbYAxis.Location = New System.Drawing.Point(32, 143)
        Me.CmbYAxis.MaxLength = 3
        Me.CmbYAxis.Name = "CmbYAxis"
        Me.CmbYAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbYAxis.Size = New System.Drawing.Size(DgvCmdWidth, 21)
        Me.CmbYAxis.TabIndex = 80
        Me.CmbYAxis.TabStop = False
        '
        'CmbXAxis
        '
        Me.CmbXAxis.BackColor = System.Drawing.SystemColors.Window
        Me.CmbXAxis.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbXAxis.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbXAxis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbXAxis.Location = New System.Drawing.Point(32, 66)
        Me.CmbXAxis.MaxLength = 3
        Me.CmbXAxis.Name = "CmbXAxis"
        Me.CmbXAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbXAxis.Size = New System.Drawing.Size(DgvCmdWidth, 21)
        Me.CmbXAxis.TabIndex = 78
        Me.CmbXAxis.TabStop = False
        '
        'GbxFile
        '
        Me.GbxFile.BackColor = System.Drawing.SystemColors.Control
        Me.GbxFile.Controls.Add(Me.BtnFileSave)
        Me.GbxFile.Controls.Add(Me.BtnFileOpen)
        Me.GbxFile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GbxFile.ForeColor = System.Drawing.Color.Blue
        Me.GbxFile.Location = New System.Drawing.Point(473, 510)
        Me.GbxFile.Name = "GbxFile"
        Me.GbxFile.Padding = New System.Windows.Forms.Padding(0)
        Me.GbxFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GbxFile.Size = New System.Drawing.Size(96, 94)
        Me.GbxFile.TabIndex = 86
        Me.GbxFile.TabStop = False
        Me.GbxFile.Text = "File"
        '
        'BtnFileSave
        '
        Me.BtnFileSave.ColorMode = 0
        Me.BtnFileSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnFileSave.Location = New System.Drawing.Point(9, 57)
        Me.BtnFileSave.Name = "BtnFileSave"
        Me.BtnFileSave.SelectColor = System.Drawing.Color.Empty
        Me.BtnFileSave.Size = New System.Drawing.Size(79, 28)
        Me.BtnFileSave.TabIndex = 54
        Me.BtnFileSave.Text = "Save As"
        Me.BtnFileSave.UseVisualStyleBackColor = True
        '
        'BtnFileOpen
        '
        Me.BtnFileOpen.ColorMode = 0
        Me.BtnFileOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnFileOpen.Location = New System.Drawing.Point(9, 21)
        Me.BtnFileOpen.Name = "BtnFileOpen"
        Me.BtnFileOpen.SelectColor = System.Drawing.Color.Empty
        Me.BtnFileOpen.Size = New System.Drawing.Size(79, 28)
        Me.BtnFileOpen.TabIndex = 53
        Me.BtnFileOpen.Text = "Open"
        Me.BtnFileOpen.UseVisualStyleBackColor = True
        '
        'GbxEdit
        '
        Me.GbxEdit.BackColor = System.Drawing.SystemColors.Control
        Me.GbxEdit.Controls.Add(Me.BtnEditInsert)
        Me.GbxEdit.Controls.Add(Me.BtnEditDelete)
        Me.GbxEdit.Controls.Add(Me.BtnEditUndo)
        Me.GbxEdit.Controls.Add(Me.BtnEditPaste)
        Me.GbxEdit.Controls.Add(Me.BtnEditCopy)
        Me.GbxEdit.Controls.Add(Me.BtnEditCut)
        Me.GbxEdit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GbxEdit.ForeColor = System.Drawing.Color.Blue
        Me.GbxEdit.Location = New System.Drawing.Point(190, 510)
        Me.GbxEdit.Name = "GbxEdit"
        Me.GbxEdit.Padding = New System.Windows.Forms.Padding(0)
        Me.GbxEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GbxEdit.Size = New System.Drawing.Size(177, 133)
        Me.GbxEdit.TabIndex = 84
        Me.GbxEdit.TabStop = False
        Me.GbxEdit.Text = "Edit"
        '
        'BtnEditInsert
        '
        Me.BtnEditInsert.ColorMode = 0
        Me.BtnEditInsert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnEditInsert.Location = New System.Drawing.Point(92, 93)
        Me.BtnEditInsert.Name = "BtnEditInsert"
        Me.BtnEditInsert.SelectColor = System.Drawing.Color.Empty
        Me.BtnEditInsert.Size = New System.Drawing.Size(79, 28)
        Me.BtnEditInsert.TabIndex = 53
        Me.BtnEditInsert.Text = "Line-Ins"
        Me.BtnEditInsert.UseVisualStyleBackColor = True
        '
        'BtnEditDelete
        '
        Me.BtnEditDelete.ColorMode = 0
        Me.BtnEditDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnEditDelete.Location = New System.Drawing.Point(92, 57)
        Me.BtnEditDelete.Name = "BtnEditDelete"
        Me.BtnEditDelete.SelectColor = System.Drawing.Color.Empty
        Me.BtnEditDelete.Size = New System.Drawing.Size(79, 28)
        Me.BtnEditDelete.TabIndex = 52
        Me.BtnEditDelete.Text = "Line-Del"
        Me.BtnEditDelete.UseVisualStyleBackColor = True
        '
        'BtnEditUndo
        '
        Me.BtnEditUndo.ColorMode = 0
        Me.BtnEditUndo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnEditUndo.Location = New System.Drawing.Point(92, 21)
        Me.BtnEditUndo.Name = "BtnEditUndo"
        Me.BtnEditUndo.SelectColor = System.Drawing.Color.Empty
        Me.BtnEditUndo.Size = New System.Drawing.Size(79, 28)
        Me.BtnEditUndo.TabIndex = 51
        Me.BtnEditUndo.Text = "Undo"
        Me.BtnEditUndo.UseVisualStyleBackColor = True
        '
        'BtnEditPaste
        '
        Me.BtnEditPaste.ColorMode = 0
        Me.BtnEditPaste.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnEditPaste.Location = New System.Drawing.Point(6, 93)
        Me.BtnEditPaste.Name = "BtnEditPaste"
        Me.BtnEditPaste.SelectColor = System.Drawing.Color.Empty
        Me.BtnEditPaste.Size = New System.Drawing.Size(79, 28)
        Me.BtnEditPaste.TabIndex = 50
        Me.BtnEditPaste.Text = "Paste"
        Me.BtnEditPaste.UseVisualStyleBackColor = True
        '
        'BtnEditCopy
        '
        Me.BtnEditCopy.ColorMode = 0
        Me.BtnEditCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnEditCopy.Location = New System.Drawing.Point(6, 57)
        Me.BtnEditCopy.Name = "BtnEditCopy"
        Me.BtnEditCopy.SelectColor = System.Drawing.Color.Empty
        Me.BtnEditCopy.Size = New System.Drawing.Size(79, 28)
        Me.BtnEditCopy.TabIndex = 49
        Me.BtnEditCopy.Text = "Copy"
        Me.BtnEditCopy.UseVisualStyleBackColor = True
        '
        'BtnEditCut
        '
        Me.BtnEditCut.ColorMode = 0
        Me.BtnEditCut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnEditCut.Location = New System.Drawing.Point(6, 21)
        Me.BtnEditCut.Name = "BtnEditCut"
        Me.BtnEditCut.SelectColor = System.Drawing.Color.Empty
        Me.BtnEditCut.Size = New System.Drawing.Size(79, 28)
        Me.BtnEditCut.TabIndex = 48
        Me.BtnEditCut.Text = "Cut"
        Me.BtnEditCut.UseVisualStyleBackColor = True
        '
        'GbxRun
        '
        Me.GbxRun.BackColor = System.Drawing.SystemColors.Control
        Me.GbxRun.Controls.Add(Me.LblYAxisLabel)
        Me.GbxRun.Controls.Add(Me.RunY_CheckBox)
        Me.GbxRun.Controls.Add(Me.RunX_CheckBox)
        Me.GbxRun.Controls.Add(Me.BtnRunStop)
        Me.GbxRun.Controls.Add(Me.BtnRunPause)
        Me.GbxRun.Controls.Add(Me.BtnRunStep)
        Me.GbxRun.Controls.Add(Me.BtnRunRun)
        Me.GbxRun.Controls.Add(Me.LblYAxisOkGray)
        Me.GbxRun.Controls.Add(Me.LblXAxisOkGray)
        Me.GbxRun.Controls.Add(Me.LblYAxisOkRed)
        Me.GbxRun.Controls.Add(Me.LblXAxisOkRed)
        Me.GbxRun.Controls.Add(Me.CmbXAxis)
        Me.GbxRun.Controls.Add(Me.CmbYAxis)
        Me.GbxRun.Controls.Add(Me.LblXAxis)
        Me.GbxRun.Controls.Add(Me.LblXAxisLabel)
        Me.GbxRun.Controls.Add(Me.LblYAxis)
        Me.GbxRun.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GbxRun.ForeColor = System.Drawing.Color.Blue
        Me.GbxRun.Location = New System.Drawing.Point(4, 463)
        Me.GbxRun.Name = "GbxRun"
        Me.GbxRun.Padding = New System.Windows.Forms.Padding(0)
        Me.GbxRun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GbxRun.Size = New System.Drawing.Size(180, 180)
        Me.GbxRun.TabIndex = 83
        Me.GbxRun.TabStop = False
        Me.GbxRun.Text = "Run"
        '
        'LblYAxisLabel
        '
        Me.LblYAxisLabel.BackColor = System.Drawing.Color.Black
        Me.LblYAxisLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblYAxisLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYAxisLabel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblYAxisLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblYAxisLabel.Location = New System.Drawing.Point(32, 120)
        Me.LblYAxisLabel.Name = "LblYAxisLabel"
        Me.LblYAxisLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYAxisLabel.Size = New System.Drawing.Size(45, 19)
        Me.LblYAxisLabel.TabIndex = 147
        Me.LblYAxisLabel.Text = "Label"
        Me.LblYAxisLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RunY_CheckBox
        '
        Me.RunY_CheckBox.ForeColor = System.Drawing.Color.Green
        Me.RunY_CheckBox.Location = New System.Drawing.Point(12, 119)
        Me.RunY_CheckBox.Name = "RunY_CheckBox"
        Me.RunY_CheckBox.Size = New System.Drawing.Size(15, MemoryMaxCount)
        Me.RunY_CheckBox.TabIndex = 146
        Me.RunY_CheckBox.UseVisualStyleBackColor = True
        '
        'RunX_CheckBox
        '
        Me.RunX_CheckBox.Location = New System.Drawing.Point(12, 42)
        Me.RunX_CheckBox.Name = "RunX_CheckBox"
        Me.RunX_CheckBox.Size = New System.Drawing.Size(15, MemoryMaxCount)
        Me.RunX_CheckBox.TabIndex = 145
        Me.RunX_CheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RunX_CheckBox.UseVisualStyleBackColor = True
        '
        'BtnRunStop
        '
        Me.BtnRunStop.ColorMode = 0
        Me.BtnRunStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnRunStop.Location = New System.Drawing.Point(96, 140)
        Me.BtnRunStop.Name = "BtnRunStop"
        Me.BtnRunStop.SelectColor = System.Drawing.Color.Empty
        Me.BtnRunStop.Size = New System.Drawing.Size(75, 28)
        Me.BtnRunStop.TabIndex = 144
        Me.BtnRunStop.Text = "Stop"
        Me.BtnRunStop.UseVisualStyleBackColor = True
        '
        'BtnRunPause
        '
        Me.BtnRunPause.ColorMode = 0
        Me.BtnRunPause.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnRunPause.Location = New System.Drawing.Point(96, 104)
        Me.BtnRunPause.Name = "BtnRunPause"
        Me.BtnRunPause.SelectColor = System.Drawing.Color.Empty
        Me.BtnRunPause.Size = New System.Drawing.Size(75, 28)
        Me.BtnRunPause.TabIndex = 49
        Me.BtnRunPause.Text = "Pause"
        Me.BtnRunPause.UseVisualStyleBackColor = True
        '
        'BtnRunStep
        '
        Me.BtnRunStep.ColorMode = 0
        Me.BtnRunStep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnRunStep.Location = New System.Drawing.Point(96, 68)
        Me.BtnRunStep.Name = "BtnRunStep"
        Me.BtnRunStep.SelectColor = System.Drawing.Color.Empty
        Me.BtnRunStep.Size = New System.Drawing.Size(75, 28)
        Me.BtnRunStep.TabIndex = 48
        Me.BtnRunStep.Text = "Step"
        Me.BtnRunStep.UseVisualStyleBackColor = True
        '
        'BtnRunRun
        '
        Me.BtnRunRun.ColorMode = 0
        Me.BtnRunRun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnRunRun.Location = New System.Drawing.Point(96, 32)
        Me.BtnRunRun.Name = "BtnRunRun"
        Me.BtnRunRun.SelectColor = System.Drawing.Color.Empty
        Me.BtnRunRun.Size = New System.Drawing.Size(75, 28)
        Me.BtnRunRun.TabIndex = 47
        Me.BtnRunRun.Text = "Start"
        Me.BtnRunRun.UseVisualStyleBackColor = True
        '
        'LblYAxisOkGray
        '
        Me.LblYAxisOkGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblYAxisOkGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYAxisOkGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblYAxisOkGray.Image = My.Resources.Resources.ConditionGray
        Me.LblYAxisOkGray.Location = New System.Drawing.Point(9, 100)
        Me.LblYAxisOkGray.Name = "LblYAxisOkGray"
        Me.LblYAxisOkGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYAxisOkGray.Size = New System.Drawing.Size(MemoryMaxCount, MemoryMaxCount)
        Me.LblYAxisOkGray.TabIndex = 141
        '
        'LblXAxisOkGray
        '
        Me.LblXAxisOkGray.BackColor = System.Drawing.SystemColors.Control
        Me.LblXAxisOkGray.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXAxisOkGray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXAxisOkGray.Image = My.Resources.Resources.ConditionGray
        Me.LblXAxisOkGray.Location = New System.Drawing.Point(9, 23)
        Me.LblXAxisOkGray.Name = "LblXAxisOkGray"
        Me.LblXAxisOkGray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXAxisOkGray.Size = New System.Drawing.Size(MemoryMaxCount, MemoryMaxCount)
        Me.LblXAxisOkGray.TabIndex = 137
        '
        'LblYAxisOkRed
        '
        Me.LblYAxisOkRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblYAxisOkRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYAxisOkRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblYAxisOkRed.Image = My.Resources.Resources.ConditionRed
        Me.LblYAxisOkRed.Location = New System.Drawing.Point(9, 100)
        Me.LblYAxisOkRed.Name = "LblYAxisOkRed"
        Me.LblYAxisOkRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYAxisOkRed.Size = New System.Drawing.Size(MemoryMaxCount, MemoryMaxCount)
        Me.LblYAxisOkRed.TabIndex = 140
        Me.LblYAxisOkRed.Visible = False
        '
        'LblXAxisOkRed
        '
        Me.LblXAxisOkRed.BackColor = System.Drawing.SystemColors.Control
        Me.LblXAxisOkRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXAxisOkRed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblXAxisOkRed.Image = My.Resources.Resources.ConditionRed
        Me.LblXAxisOkRed.Location = New System.Drawing.Point(9, 23)
        Me.LblXAxisOkRed.Name = "LblXAxisOkRed"
        Me.LblXAxisOkRed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXAxisOkRed.Size = New System.Drawing.Size(MemoryMaxCount, MemoryMaxCount)
        Me.LblXAxisOkRed.TabIndex = 136
        Me.LblXAxisOkRed.Visible = False
        '
        'LblXAxis
        '
        Me.LblXAxis.BackColor = System.Drawing.SystemColors.Control
        Me.LblXAxis.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXAxis.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblXAxis.ForeColor = System.Drawing.Color.DarkGreen
        Me.LblXAxis.Location = New System.Drawing.Point(30, 24)
        Me.LblXAxis.Name = "LblXAxis"
        Me.LblXAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXAxis.Size = New System.Drawing.Size(48, 15)
        Me.LblXAxis.TabIndex = 87
        Me.LblXAxis.Text = "X-Axis"
        Me.LblXAxis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblXAxisLabel
        '
        Me.LblXAxisLabel.BackColor = System.Drawing.Color.Black
        Me.LblXAxisLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblXAxisLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblXAxisLabel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblXAxisLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblXAxisLabel.Location = New System.Drawing.Point(32, 43)
        Me.LblXAxisLabel.Name = "LblXAxisLabel"
        Me.LblXAxisLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblXAxisLabel.Size = New System.Drawing.Size(45, 19)
        Me.LblXAxisLabel.TabIndex = 88
        Me.LblXAxisLabel.Text = "Label"
        Me.LblXAxisLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblYAxis
        '
        Me.LblYAxis.BackColor = System.Drawing.SystemColors.Control
        Me.LblYAxis.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYAxis.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblYAxis.ForeColor = System.Drawing.Color.DarkGreen
        Me.LblYAxis.Location = New System.Drawing.Point(30, 102)
        Me.LblYAxis.Name = "LblYAxis"
        Me.LblYAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYAxis.Size = New System.Drawing.Size(48, 15)
        Me.LblYAxis.TabIndex = 90
        Me.LblYAxis.Text = "Y-Axis"
        Me.LblYAxis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PnlMode
        '
        Me.PnlMode.BackColor = System.Drawing.SystemColors.ControlDark
        Me.PnlMode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlMode.Controls.Add(Me.ChkTestModeRun)
        Me.PnlMode.Controls.Add(Me.ChkModeEdit)
        Me.PnlMode.Controls.Add(Me.ChkModeRun)
        Me.PnlMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.PnlMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PnlMode.Location = New System.Drawing.Point(230, 464)
        Me.PnlMode.Name = "PnlMode"
        Me.PnlMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PnlMode.Size = New System.Drawing.Size(308, 43)
        Me.PnlMode.TabIndex = 82
        '
        'ChkTestModeRun
        '
        Me.ChkTestModeRun.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkTestModeRun.AutoCheck = False
        Me.ChkTestModeRun.BackColor = System.Drawing.SystemColors.Control
        Me.ChkTestModeRun.ForeColor = System.Drawing.Color.Blue
        Me.ChkTestModeRun.Location = New System.Drawing.Point(108, 5)
        Me.ChkTestModeRun.Name = "ChkTestModeRun"
        Me.ChkTestModeRun.Size = New System.Drawing.Size(90, 30)
        Me.ChkTestModeRun.TabIndex = 56
        Me.ChkTestModeRun.Text = "Test Run"
        Me.ChkTestModeRun.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkTestModeRun.UseVisualStyleBackColor = False
        '
        'ChkModeEdit
        '
        Me.ChkModeEdit.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkModeEdit.AutoCheck = False
        Me.ChkModeEdit.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ChkModeEdit.ForeColor = System.Drawing.Color.Blue
        Me.ChkModeEdit.Location = New System.Drawing.Point(203, 5)
        Me.ChkModeEdit.Name = "ChkModeEdit"
        Me.ChkModeEdit.Size = New System.Drawing.Size(90, 30)
        Me.ChkModeEdit.TabIndex = 55
        Me.ChkModeEdit.Text = "Edit"
        Me.ChkModeEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkModeEdit.UseVisualStyleBackColor = False
        '
        'ChkModeRun
        '
        Me.ChkModeRun.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkModeRun.AutoCheck = False
        Me.ChkModeRun.BackColor = System.Drawing.Color.Gold
        Me.ChkModeRun.ForeColor = System.Drawing.Color.Blue
        Me.ChkModeRun.Location = New System.Drawing.Point(11, 5)
        Me.ChkModeRun.Name = "ChkModeRun"
        Me.ChkModeRun.Size = New System.Drawing.Size(90, 30)
        Me.ChkModeRun.TabIndex = 54
        Me.ChkModeRun.Text = "Run"
        Me.ChkModeRun.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkModeRun.UseVisualStyleBackColor = False
        '
        'PicEndPY
        '
        Me.PicEndPY.BackColor = System.Drawing.SystemColors.Window
        Me.PicEndPY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicEndPY.Controls.Add(Me.LblDspEndPYTitle)
        Me.PicEndPY.Controls.Add(Me.LblDspEndPY)
        Me.PicEndPY.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicEndPY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PicEndPY.Location = New System.Drawing.Point(648, 602)
        Me.PicEndPY.Name = "PicEndPY"
        Me.PicEndPY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicEndPY.Size = New System.Drawing.Size(73, 34)
        Me.PicEndPY.TabIndex = 101
        '
        'LblDspEndPYTitle
        '
        Me.LblDspEndPYTitle.BackColor = System.Drawing.Color.White
        Me.LblDspEndPYTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspEndPYTitle.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspEndPYTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspEndPYTitle.Location = New System.Drawing.Point(0, 0)
        Me.LblDspEndPYTitle.Name = "LblDspEndPYTitle"
        Me.LblDspEndPYTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspEndPYTitle.Size = New System.Drawing.Size(70, 14)
        Me.LblDspEndPYTitle.TabIndex = 76
        Me.LblDspEndPYTitle.Text = "Y-EndP"
        '
        'LblDspEndPY
        '
        Me.LblDspEndPY.BackColor = System.Drawing.Color.White
        Me.LblDspEndPY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspEndPY.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspEndPY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspEndPY.Location = New System.Drawing.Point(0, 15)
        Me.LblDspEndPY.Name = "LblDspEndPY"
        Me.LblDspEndPY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspEndPY.Size = New System.Drawing.Size(71, 13)
        Me.LblDspEndPY.TabIndex = 75
        '
        'PicEndPX
        '
        Me.PicEndPX.BackColor = System.Drawing.SystemColors.Window
        Me.PicEndPX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicEndPX.Controls.Add(Me.LblDspEndPX)
        Me.PicEndPX.Controls.Add(Me.LblDspEndPXTitle)
        Me.PicEndPX.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicEndPX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PicEndPX.Location = New System.Drawing.Point(573, 602)
        Me.PicEndPX.Name = "PicEndPX"
        Me.PicEndPX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicEndPX.Size = New System.Drawing.Size(73, 34)
        Me.PicEndPX.TabIndex = 100
        '
        'LblDspEndPX
        '
        Me.LblDspEndPX.BackColor = System.Drawing.Color.White
        Me.LblDspEndPX.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspEndPX.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspEndPX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspEndPX.Location = New System.Drawing.Point(0, 15)
        Me.LblDspEndPX.Name = "LblDspEndPX"
        Me.LblDspEndPX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspEndPX.Size = New System.Drawing.Size(71, 13)
        Me.LblDspEndPX.TabIndex = 73
        '
        'LblDspEndPXTitle
        '
        Me.LblDspEndPXTitle.BackColor = System.Drawing.Color.White
        Me.LblDspEndPXTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspEndPXTitle.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspEndPXTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspEndPXTitle.Location = New System.Drawing.Point(0, 0)
        Me.LblDspEndPXTitle.Name = "LblDspEndPXTitle"
        Me.LblDspEndPXTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspEndPXTitle.Size = New System.Drawing.Size(70, 14)
        Me.LblDspEndPXTitle.TabIndex = 72
        Me.LblDspEndPXTitle.Text = "X-EndP"
        '
        'PicTimerY
        '
        Me.PicTimerY.BackColor = System.Drawing.SystemColors.Window
        Me.PicTimerY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicTimerY.Controls.Add(Me.LblDspTimer3Y)
        Me.PicTimerY.Controls.Add(Me.LblDspTimer2Y)
        Me.PicTimerY.Controls.Add(Me.LblDspTimer1Y)
        Me.PicTimerY.Controls.Add(Me.LblDspTimerYTitle)
        Me.PicTimerY.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicTimerY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PicTimerY.Location = New System.Drawing.Point(648, 544)
        Me.PicTimerY.Name = "PicTimerY"
        Me.PicTimerY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicTimerY.Size = New System.Drawing.Size(73, 56)
        Me.PicTimerY.TabIndex = 99
        '
        'LblDspTimer3Y
        '
        Me.LblDspTimer3Y.BackColor = System.Drawing.Color.White
        Me.LblDspTimer3Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspTimer3Y.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspTimer3Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspTimer3Y.Location = New System.Drawing.Point(0, 39)
        Me.LblDspTimer3Y.Name = "LblDspTimer3Y"
        Me.LblDspTimer3Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspTimer3Y.Size = New System.Drawing.Size(71, 13)
        Me.LblDspTimer3Y.TabIndex = 70
        '
        'LblDspTimer2Y
        '
        Me.LblDspTimer2Y.BackColor = System.Drawing.Color.White
        Me.LblDspTimer2Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspTimer2Y.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspTimer2Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspTimer2Y.Location = New System.Drawing.Point(0, 27)
        Me.LblDspTimer2Y.Name = "LblDspTimer2Y"
        Me.LblDspTimer2Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspTimer2Y.Size = New System.Drawing.Size(71, 13)
        Me.LblDspTimer2Y.TabIndex = 69
        '
        'LblDspTimer1Y
        '
        Me.LblDspTimer1Y.BackColor = System.Drawing.Color.White
        Me.LblDspTimer1Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspTimer1Y.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspTimer1Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspTimer1Y.Location = New System.Drawing.Point(0, 14)
        Me.LblDspTimer1Y.Name = "LblDspTimer1Y"
        Me.LblDspTimer1Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspTimer1Y.Size = New System.Drawing.Size(71, 13)
        Me.LblDspTimer1Y.TabIndex = 68
        '
        'LblDspTimerYTitle
        '
        Me.LblDspTimerYTitle.BackColor = System.Drawing.Color.White
        Me.LblDspTimerYTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspTimerYTitle.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspTimerYTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspTimerYTitle.Location = New System.Drawing.Point(0, 0)
        Me.LblDspTimerYTitle.Name = "LblDspTimerYTitle"
        Me.LblDspTimerYTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspTimerYTitle.Size = New System.Drawing.Size(70, 14)
        Me.LblDspTimerYTitle.TabIndex = 67
        Me.LblDspTimerYTitle.Text = "Y-Timer"
        '
        'PicTimerX
        '
        Me.PicTimerX.BackColor = System.Drawing.SystemColors.Window
        Me.PicTimerX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicTimerX.Controls.Add(Me.LblDspTimer3X)
        Me.PicTimerX.Controls.Add(Me.LblDspTimer2X)
        Me.PicTimerX.Controls.Add(Me.LblDspTimerXTitle)
        Me.PicTimerX.Controls.Add(Me.LblDspTimer1X)
        Me.PicTimerX.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicTimerX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PicTimerX.Location = New System.Drawing.Point(573, 544)
        Me.PicTimerX.Name = "PicTimerX"
        Me.PicTimerX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicTimerX.Size = New System.Drawing.Size(73, 56)
        Me.PicTimerX.TabIndex = 98
        '
        'LblDspTimer3X
        '
        Me.LblDspTimer3X.BackColor = System.Drawing.Color.White
        Me.LblDspTimer3X.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspTimer3X.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspTimer3X.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspTimer3X.Location = New System.Drawing.Point(0, 39)
        Me.LblDspTimer3X.Name = "LblDspTimer3X"
        Me.LblDspTimer3X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspTimer3X.Size = New System.Drawing.Size(71, 13)
        Me.LblDspTimer3X.TabIndex = 65
        '
        'LblDspTimer2X
        '
        Me.LblDspTimer2X.BackColor = System.Drawing.Color.White
        Me.LblDspTimer2X.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspTimer2X.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspTimer2X.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspTimer2X.Location = New System.Drawing.Point(0, 27)
        Me.LblDspTimer2X.Name = "LblDspTimer2X"
        Me.LblDspTimer2X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspTimer2X.Size = New System.Drawing.Size(71, 13)
        Me.LblDspTimer2X.TabIndex = 64
        '
        'LblDspTimerXTitle
        '
        Me.LblDspTimerXTitle.BackColor = System.Drawing.Color.White
        Me.LblDspTimerXTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspTimerXTitle.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspTimerXTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspTimerXTitle.Location = New System.Drawing.Point(0, 0)
        Me.LblDspTimerXTitle.Name = "LblDspTimerXTitle"
        Me.LblDspTimerXTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspTimerXTitle.Size = New System.Drawing.Size(70, 14)
        Me.LblDspTimerXTitle.TabIndex = 62
        Me.LblDspTimerXTitle.Text = "X-Timer"
        '
        'LblDspTimer1X
        '
        Me.LblDspTimer1X.BackColor = System.Drawing.Color.White
        Me.LblDspTimer1X.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspTimer1X.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspTimer1X.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspTimer1X.Location = New System.Drawing.Point(0, 14)
        Me.LblDspTimer1X.Name = "LblDspTimer1X"
        Me.LblDspTimer1X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspTimer1X.Size = New System.Drawing.Size(71, 13)
        Me.LblDspTimer1X.TabIndex = 63
        '
        'PicSpeedY
        '
        Me.PicSpeedY.BackColor = System.Drawing.SystemColors.Window
        Me.PicSpeedY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicSpeedY.Controls.Add(Me.LblDspSpeed4Y)
        Me.PicSpeedY.Controls.Add(Me.LblDspSpeed3Y)
        Me.PicSpeedY.Controls.Add(Me.LblDspSpeed2Y)
        Me.PicSpeedY.Controls.Add(Me.LblDspSpeed1Y)
        Me.PicSpeedY.Controls.Add(Me.LblDspSpeedYTitle)
        Me.PicSpeedY.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicSpeedY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PicSpeedY.Location = New System.Drawing.Point(648, 472)
        Me.PicSpeedY.Name = "PicSpeedY"
        Me.PicSpeedY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicSpeedY.Size = New System.Drawing.Size(73, 70)
        Me.PicSpeedY.TabIndex = 97
        '
        'LblDspSpeed4Y
        '
        Me.LblDspSpeed4Y.BackColor = System.Drawing.Color.White
        Me.LblDspSpeed4Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspSpeed4Y.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspSpeed4Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspSpeed4Y.Location = New System.Drawing.Point(0, 53)
        Me.LblDspSpeed4Y.Name = "LblDspSpeed4Y"
        Me.LblDspSpeed4Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspSpeed4Y.Size = New System.Drawing.Size(71, 13)
        Me.LblDspSpeed4Y.TabIndex = 60
        Me.LblDspSpeed4Y.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDspSpeed3Y
        '
        Me.LblDspSpeed3Y.BackColor = System.Drawing.Color.White
        Me.LblDspSpeed3Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspSpeed3Y.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspSpeed3Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspSpeed3Y.Location = New System.Drawing.Point(0, 40)
        Me.LblDspSpeed3Y.Name = "LblDspSpeed3Y"
        Me.LblDspSpeed3Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspSpeed3Y.Size = New System.Drawing.Size(71, 13)
        Me.LblDspSpeed3Y.TabIndex = 59
        Me.LblDspSpeed3Y.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDspSpeed2Y
        '
        Me.LblDspSpeed2Y.BackColor = System.Drawing.Color.White
        Me.LblDspSpeed2Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspSpeed2Y.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspSpeed2Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspSpeed2Y.Location = New System.Drawing.Point(0, 27)
        Me.LblDspSpeed2Y.Name = "LblDspSpeed2Y"
        Me.LblDspSpeed2Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspSpeed2Y.Size = New System.Drawing.Size(71, 13)
        Me.LblDspSpeed2Y.TabIndex = DgvCmdWidth
        Me.LblDspSpeed2Y.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDspSpeed1Y
        '
        Me.LblDspSpeed1Y.BackColor = System.Drawing.Color.White
        Me.LblDspSpeed1Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspSpeed1Y.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspSpeed1Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspSpeed1Y.Location = New System.Drawing.Point(0, 14)
        Me.LblDspSpeed1Y.Name = "LblDspSpeed1Y"
        Me.LblDspSpeed1Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspSpeed1Y.Size = New System.Drawing.Size(71, 13)
        Me.LblDspSpeed1Y.TabIndex = 57
        Me.LblDspSpeed1Y.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDspSpeedYTitle
        '
        Me.LblDspSpeedYTitle.BackColor = System.Drawing.Color.White
        Me.LblDspSpeedYTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspSpeedYTitle.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspSpeedYTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspSpeedYTitle.Location = New System.Drawing.Point(0, 0)
        Me.LblDspSpeedYTitle.Name = "LblDspSpeedYTitle"
        Me.LblDspSpeedYTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspSpeedYTitle.Size = New System.Drawing.Size(70, 14)
        Me.LblDspSpeedYTitle.TabIndex = 56
        Me.LblDspSpeedYTitle.Text = "Y-Speed"
        '
        'PicSpeedX
        '
        Me.PicSpeedX.BackColor = System.Drawing.SystemColors.Window
        Me.PicSpeedX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicSpeedX.Controls.Add(Me.LblDspSpeed4X)
        Me.PicSpeedX.Controls.Add(Me.LblDspSpeed3X)
        Me.PicSpeedX.Controls.Add(Me.LblDspSpeed2X)
        Me.PicSpeedX.Controls.Add(Me.LblDspSpeed1X)
        Me.PicSpeedX.Controls.Add(Me.LblDspSpeedXTitle)
        Me.PicSpeedX.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicSpeedX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PicSpeedX.Location = New System.Drawing.Point(573, 472)
        Me.PicSpeedX.Name = "PicSpeedX"
        Me.PicSpeedX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicSpeedX.Size = New System.Drawing.Size(73, 70)
        Me.PicSpeedX.TabIndex = 96
        '
        'LblDspSpeed4X
        '
        Me.LblDspSpeed4X.BackColor = System.Drawing.Color.White
        Me.LblDspSpeed4X.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspSpeed4X.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspSpeed4X.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspSpeed4X.Location = New System.Drawing.Point(0, 53)
        Me.LblDspSpeed4X.Name = "LblDspSpeed4X"
        Me.LblDspSpeed4X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspSpeed4X.Size = New System.Drawing.Size(71, 13)
        Me.LblDspSpeed4X.TabIndex = 54
        Me.LblDspSpeed4X.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDspSpeed3X
        '
        Me.LblDspSpeed3X.BackColor = System.Drawing.Color.White
        Me.LblDspSpeed3X.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspSpeed3X.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspSpeed3X.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspSpeed3X.Location = New System.Drawing.Point(0, 40)
        Me.LblDspSpeed3X.Name = "LblDspSpeed3X"
        Me.LblDspSpeed3X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspSpeed3X.Size = New System.Drawing.Size(71, 13)
        Me.LblDspSpeed3X.TabIndex = 53
        Me.LblDspSpeed3X.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDspSpeed2X
        '
        Me.LblDspSpeed2X.BackColor = System.Drawing.Color.White
        Me.LblDspSpeed2X.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspSpeed2X.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspSpeed2X.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspSpeed2X.Location = New System.Drawing.Point(0, 27)
        Me.LblDspSpeed2X.Name = "LblDspSpeed2X"
        Me.LblDspSpeed2X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspSpeed2X.Size = New System.Drawing.Size(71, 13)
        Me.LblDspSpeed2X.TabIndex = 52
        Me.LblDspSpeed2X.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDspSpeed1X
        '
        Me.LblDspSpeed1X.BackColor = System.Drawing.Color.White
        Me.LblDspSpeed1X.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspSpeed1X.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspSpeed1X.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspSpeed1X.Location = New System.Drawing.Point(0, 14)
        Me.LblDspSpeed1X.Name = "LblDspSpeed1X"
        Me.LblDspSpeed1X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspSpeed1X.Size = New System.Drawing.Size(71, 13)
        Me.LblDspSpeed1X.TabIndex = 50
        Me.LblDspSpeed1X.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDspSpeedXTitle
        '
        Me.LblDspSpeedXTitle.BackColor = System.Drawing.Color.White
        Me.LblDspSpeedXTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDspSpeedXTitle.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDspSpeedXTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDspSpeedXTitle.Location = New System.Drawing.Point(0, 0)
        Me.LblDspSpeedXTitle.Name = "LblDspSpeedXTitle"
        Me.LblDspSpeedXTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDspSpeedXTitle.Size = New System.Drawing.Size(70, 14)
        Me.LblDspSpeedXTitle.TabIndex = 51
        Me.LblDspSpeedXTitle.Text = "X-Speed"
        '
        'LblFileLabel
        '
        Me.LblFileLabel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFileLabel.Location = New System.Drawing.Point(4, 438)
        Me.LblFileLabel.Name = "LblFileLabel"
        Me.LblFileLabel.Size = New System.Drawing.Size(72, 15)
        Me.LblFileLabel.TabIndex = 103
        Me.LblFileLabel.Text = "File Name"
        Me.LblFileLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 25)
        Me.Label1.TabIndex = 104
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblCmX_Title
        '
        Me.LblCmX_Title.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.LblCmX_Title.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCmX_Title.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCmX_Title.ForeColor = System.Drawing.Color.Cyan
        Me.LblCmX_Title.Location = New System.Drawing.Point(44, 0)
        Me.LblCmX_Title.Name = "LblCmX_Title"
        Me.LblCmX_Title.Size = New System.Drawing.Size(332, 25)
        Me.LblCmX_Title.TabIndex = 105
        Me.LblCmX_Title.Text = "X-Axis"
        Me.LblCmX_Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblCmY_Title
        '
        Me.LblCmY_Title.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.LblCmY_Title.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCmY_Title.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCmY_Title.ForeColor = System.Drawing.Color.Cyan
        Me.LblCmY_Title.Location = New System.Drawing.Point(377, 0)
        Me.LblCmY_Title.Name = "LblCmY_Title"
        Me.LblCmY_Title.Size = New System.Drawing.Size(332, 25)
        Me.LblCmY_Title.TabIndex = 106
        Me.LblCmY_Title.Text = "Y-Axis"
        Me.LblCmY_Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GcZoom1
        '
        Me.GcZoom1.AllowMouseWheelZoom = True
        Me.GcZoom1.InnerPanelLayoutMode = GrapeCity.Win.MultiTouch.InnerPanelLayoutMode.Fill
        Me.GcZoom1.KeepAspectRatio = True
        Me.GcZoom1.ScrollIndicatorMode = GrapeCity.Win.MultiTouch.ScrollIndicatorMode.Scrollbar
        Me.GcZoom1.Target = Me
        Me.GcZoom1.ZoomPreviewMode = GrapeCity.Win.MultiTouch.ZoomPreviewMode.Pinch
        '
        'GbxUnit
        '
        Me.GbxUnit.Controls.Add(Me.BtnListDownload)
        Me.GbxUnit.Controls.Add(Me.BtnListUpload)
        Me.GbxUnit.ForeColor = System.Drawing.Color.Blue
        Me.GbxUnit.Location = New System.Drawing.Point(372, 510)
        Me.GbxUnit.Name = "GbxUnit"
        Me.GbxUnit.Size = New System.Drawing.Size(96, 94)
        Me.GbxUnit.TabIndex = 108
        Me.GbxUnit.TabStop = False
        Me.GbxUnit.Text = "Unit"
        '
        'BtnListDownload
        '
        Me.BtnListDownload.ColorMode = 0
        Me.BtnListDownload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnListDownload.Location = New System.Drawing.Point(9, 57)
        Me.BtnListDownload.Name = "BtnListDownload"
        Me.BtnListDownload.SelectColor = System.Drawing.Color.Empty
        Me.BtnListDownload.Size = New System.Drawing.Size(79, 28)
        Me.BtnListDownload.TabIndex = 53
        Me.BtnListDownload.Text = "Download"
        Me.BtnListDownload.UseVisualStyleBackColor = True
        '
        'BtnListUpload
        '
        Me.BtnListUpload.ColorMode = 0
        Me.BtnListUpload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnListUpload.Location = New System.Drawing.Point(9, 21)
        Me.BtnListUpload.Name = "BtnListUpload"
        Me.BtnListUpload.SelectColor = System.Drawing.Color.Empty
        Me.BtnListUpload.Size = New System.Drawing.Size(79, 28)
        Me.BtnListUpload.TabIndex = 54
        Me.BtnListUpload.Text = "Upload"
        Me.BtnListUpload.UseVisualStyleBackColor = True
        '
        'BtnListCheck
        '
        Me.BtnListCheck.ColorMode = 0
        Me.BtnListCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnListCheck.Location = New System.Drawing.Point(381, 612)
        Me.BtnListCheck.Name = "BtnListCheck"
        Me.BtnListCheck.SelectColor = System.Drawing.Color.Empty
        Me.BtnListCheck.Size = New System.Drawing.Size(79, 28)
        Me.BtnListCheck.TabIndex = 52
        Me.BtnListCheck.Text = "Check"
        Me.BtnListCheck.UseVisualStyleBackColor = True
        '
        'BtnFileClose
        '
        Me.BtnFileClose.ColorMode = 0
        Me.BtnFileClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnFileClose.Location = New System.Drawing.Point(483, 612)
        Me.BtnFileClose.Name = "BtnFileClose"
        Me.BtnFileClose.SelectColor = System.Drawing.Color.Empty
        Me.BtnFileClose.Size = New System.Drawing.Size(79, 28)
        Me.BtnFileClose.TabIndex = 55
        Me.BtnFileClose.Text = "Close"
        Me.BtnFileClose.UseVisualStyleBackColor = True
        '
        'LblPrg_FileName
        '
        Me.LblPrg_FileName.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPrg_FileName.Location = New System.Drawing.Point(77, 435)
        Me.LblPrg_FileName.MaxLength = 80
        Me.LblPrg_FileName.Name = "LblPrg_FileName"
        Me.LblPrg_FileName.Size = New System.Drawing.Size(569, 24)
        Me.LblPrg_FileName.TabIndex = 109
        '
        'FrmProgram
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(729, 648)
        Me.Controls.Add(Me.LblPrg_FileName)
        Me.Controls.Add(Me.GbxUnit)
        Me.Controls.Add(Me.LblCmY_Title)
        Me.Controls.Add(Me.LblCmX_Title)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnListCheck)
        Me.Controls.Add(Me.LblFileLabel)
        Me.Controls.Add(Me.BtnFileClose)
        Me.Controls.Add(Me.PicEndPY)
        Me.Controls.Add(Me.PicEndPX)
        Me.Controls.Add(Me.PicTimerY)
        Me.Controls.Add(Me.PicTimerX)
        Me.Controls.Add(Me.PicSpeedY)
        Me.Controls.Add(Me.PicSpeedX)
        Me.Controls.Add(Me.GbxFile)
        Me.Controls.Add(Me.GbxEdit)
        Me.Controls.Add(Me.GbxRun)
        Me.Controls.Add(Me.PnlMode)
        Me.Controls.Add(Me.DgvProgram)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmProgram"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Program"
        CType(Me.DgvProgram, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CmsProgram.ResumeLayout(False)
        Me.GbxFile.ResumeLayout(False)
        Me.GbxEdit.ResumeLayout(False)
        Me.GbxRun.ResumeLayout(False)
        Me.PnlMode.ResumeLayout(False)
        Me.PicEndPY.ResumeLayout(False)
        Me.PicEndPX.ResumeLayout(False)
        Me.PicTimerY.ResumeLayout(False)
        Me.PicTimerX.ResumeLayout(False)
        Me.PicSpeedY.ResumeLayout(False)
        Me.PicSpeedX.ResumeLayout(False)
        Me.GbxUnit.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
