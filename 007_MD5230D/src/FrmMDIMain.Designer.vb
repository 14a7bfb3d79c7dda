Partial Class FrmMDIMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMDIMain))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmiUpload = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiUploadProgram = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiUploadConfigurationX = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiUploadAllX = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiDowmload = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiDownloadProgramX = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiDownloadConfigurationX = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiDownloadAllX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmiExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDisplay = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiProgram = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiInputOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiConsole = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiEncoderScale = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiAxisScale = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiPulse = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiMm = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiUm = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiInch = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiDeg = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiAxisScaleY = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiPulseY = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiMmY = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiUmY = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiInchY = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiDegY = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraphicsPositionTracingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraphicsGridMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XGridMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YGridMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConfigure = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiSpeed = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiParameter = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiHomeSearchMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiSplitPulse = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiUnitName = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiFactorySetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiProgramClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiConfigrationClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiShipmentState = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuDisplay, Me.mnuConfigure, Me.mnuHelp})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip.Size = New System.Drawing.Size(706, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmiOpen, Me.TsmiSave, Me.TsmiSaveAs, Me.TsmiClose, Me.ToolStripSeparator1, Me.TsmiUpload, Me.TsmiDowmload, Me.ToolStripSeparator10, Me.TsmiExit})
        Me.mnuFile.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(57, 20)
        Me.mnuFile.Text = "File(&F)"
        '
        'TsmiOpen
        '
        Me.TsmiOpen.Name = "TsmiOpen"
        Me.TsmiOpen.Size = New System.Drawing.Size(156, 22)
        Me.TsmiOpen.Text = "Open(&O)"
        '
        'TsmiSave
        '
        Me.TsmiSave.Name = "TsmiSave"
        Me.TsmiSave.Size = New System.Drawing.Size(156, 22)
        Me.TsmiSave.Text = "Save(&S)"
        '
        'TsmiSaveAs
        '
        Me.TsmiSaveAs.Name = "TsmiSaveAs"
        Me.TsmiSaveAs.Size = New System.Drawing.Size(156, 22)
        Me.TsmiSaveAs.Text = "Save As(&A)"
        '
        'TsmiClose
        '
        Me.TsmiClose.Name = "TsmiClose"
        Me.TsmiClose.Size = New System.Drawing.Size(156, 22)
        Me.TsmiClose.Text = "Close(&C)"
        Me.TsmiClose.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(153, 6)
        '
        'TsmiUpload
        '
        Me.TsmiUpload.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmiUploadProgram, Me.TsmiUploadConfigurationX, Me.TsmiUploadAllX})
        Me.TsmiUpload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TsmiUpload.Name = "TsmiUpload"
        Me.TsmiUpload.Size = New System.Drawing.Size(156, 22)
        Me.TsmiUpload.Text = "Upload(&U)"
        '
        'TsmiUploadProgram
        '
        Me.TsmiUploadProgram.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsmiUploadProgram.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TsmiUploadProgram.Name = "TsmiUploadProgram"
        Me.TsmiUploadProgram.Size = New System.Drawing.Size(155, 22)
        Me.TsmiUploadProgram.Text = "Program"
        Me.TsmiUploadProgram.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TsmiUploadConfigurationX
        '
        Me.TsmiUploadConfigurationX.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsmiUploadConfigurationX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TsmiUploadConfigurationX.Name = "TsmiUploadConfigurationX"
        Me.TsmiUploadConfigurationX.Size = New System.Drawing.Size(155, 22)
        Me.TsmiUploadConfigurationX.Text = "Configration"
        Me.TsmiUploadConfigurationX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TsmiUploadAllX
        '
        Me.TsmiUploadAllX.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsmiUploadAllX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TsmiUploadAllX.Name = "TsmiUploadAllX"
        Me.TsmiUploadAllX.Size = New System.Drawing.Size(155, 22)
        Me.TsmiUploadAllX.Text = "All"
        Me.TsmiUploadAllX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TsmiDowmload
        '
        Me.TsmiDowmload.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmiDownloadProgramX, Me.TsmiDownloadConfigurationX, Me.TsmiDownloadAllX})
        Me.TsmiDowmload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TsmiDowmload.Name = "TsmiDowmload"
        Me.TsmiDowmload.Size = New System.Drawing.Size(156, 22)
        Me.TsmiDowmload.Text = "Download(&D)"
        '
        'TsmiDownloadProgramX
        '
        Me.TsmiDownloadProgramX.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsmiDownloadProgramX.Name = "TsmiDownloadProgramX"
        Me.TsmiDownloadProgramX.Size = New System.Drawing.Size(163, 22)
        Me.TsmiDownloadProgramX.Text = "Program"
        '
        'TsmiDownloadConfigurationX
        '
        Me.TsmiDownloadConfigurationX.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsmiDownloadConfigurationX.Name = "TsmiDownloadConfigurationX"
        Me.TsmiDownloadConfigurationX.Size = New System.Drawing.Size(163, 22)
        Me.TsmiDownloadConfigurationX.Text = "Configuration"
        '
        'TsmiDownloadAllX
        '
        Me.TsmiDownloadAllX.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TsmiDownloadAllX.Name = "TsmiDownloadAllX"
        Me.TsmiDownloadAllX.Size = New System.Drawing.Size(163, 22)
        Me.TsmiDownloadAllX.Text = "All"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(153, 6)
        '
        'TsmiExit
        '
        Me.TsmiExit.Name = "TsmiExit"
        Me.TsmiExit.Size = New System.Drawing.Size(156, 22)
        Me.TsmiExit.Text = "Exit(&E)"
        '
        'mnuDisplay
        '
        Me.mnuDisplay.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmiProgram, Me.TsmiInputOutput, Me.TsmiConsole, Me.TsmiEncoderScale, Me.TsmiAxisScale, Me.TsmiAxisScaleY, Me.GraphicsPositionTracingToolStripMenuItem, Me.GraphicsGridMenuItem})
        Me.mnuDisplay.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDisplay.Name = "mnuDisplay"
        Me.mnuDisplay.Size = New System.Drawing.Size(82, 20)
        Me.mnuDisplay.Text = "Display(&V)"
        '
        'TsmiProgram
        '
        Me.TsmiProgram.Name = "TsmiProgram"
        Me.TsmiProgram.Size = New System.Drawing.Size(231, 22)
        Me.TsmiProgram.Text = "Program(&P)"
        '
        'TsmiInputOutput
        '
        Me.TsmiInputOutput.Name = "TsmiInputOutput"
        Me.TsmiInputOutput.Size = New System.Drawing.Size(231, 22)
        Me.TsmiInputOutput.Text = "Input/Output(&I)"
        '
        'TsmiConsole
        '
        Me.TsmiConsole.Name = "TsmiConsole"
        Me.TsmiConsole.Size = New System.Drawing.Size(231, 22)
        Me.TsmiConsole.Text = "Console(&C)"
        Me.TsmiConsole.Visible = False
        '
        'TsmiEncoderScale
        '
        Me.TsmiEncoderScale.Name = "TsmiEncoderScale"
        Me.TsmiEncoderScale.Size = New System.Drawing.Size(231, 22)
        Me.TsmiEncoderScale.Text = "Encoder Position(&E)"
        '
        'TsmiAxisScale
        '
        Me.TsmiAxisScale.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmiPulse, Me.TsmiMm, Me.TsmiUm, Me.TsmiInch, Me.TsmiDeg})
        Me.TsmiAxisScale.Name = "TsmiAxisScale"
        Me.TsmiAxisScale.Size = New System.Drawing.Size(231, 22)
        Me.TsmiAxisScale.Text = "X Position Unit"
        '
        'TsmiPulse
        '
        Me.TsmiPulse.Name = "TsmiPulse"
        Me.TsmiPulse.Size = New System.Drawing.Size(108, 22)
        Me.TsmiPulse.Text = "pulse"
        '
        'TsmiMm
        '
        Me.TsmiMm.Name = "TsmiMm"
        Me.TsmiMm.Size = New System.Drawing.Size(108, 22)
        Me.TsmiMm.Text = "mm"
        '
        'TsmiUm
        '
        Me.TsmiUm.Name = "TsmiUm"
        Me.TsmiUm.Size = New System.Drawing.Size(108, 22)
        Me.TsmiUm.Text = "um"
        '
        'TsmiInch
        '
        Me.TsmiInch.Name = "TsmiInch"
        Me.TsmiInch.Size = New System.Drawing.Size(108, 22)
        Me.TsmiInch.Text = "inch"
        '
        'TsmiDeg
        '
        Me.TsmiDeg.Name = "TsmiDeg"
        Me.TsmiDeg.Size = New System.Drawing.Size(108, 22)
        Me.TsmiDeg.Text = "deg"
        '
        'TsmiAxisScaleY
        '
        Me.TsmiAxisScaleY.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmiPulseY, Me.TsmiMmY, Me.TsmiUmY, Me.TsmiInchY, Me.TsmiDegY})
        Me.TsmiAxisScaleY.Name = "TsmiAxisScaleY"
        Me.TsmiAxisScaleY.Size = New System.Drawing.Size(231, 22)
        Me.TsmiAxisScaleY.Text = "Y Position Unit"
        '
        'TsmiPulseY
        '
        Me.TsmiPulseY.Name = "TsmiPulseY"
        Me.TsmiPulseY.Size = New System.Drawing.Size(108, 22)
        Me.TsmiPulseY.Text = "pulse"
        '
        'TsmiMmY
        '
        Me.TsmiMmY.Name = "TsmiMmY"
        Me.TsmiMmY.Size = New System.Drawing.Size(108, 22)
        Me.TsmiMmY.Text = "mm"
        '
        'TsmiUmY
        '
        Me.TsmiUmY.Name = "TsmiUmY"
        Me.TsmiUmY.Size = New System.Drawing.Size(108, 22)
        Me.TsmiUmY.Text = "um"
        '
        'TsmiInchY
        '
        Me.TsmiInchY.Name = "TsmiInchY"
        Me.TsmiInchY.Size = New System.Drawing.Size(108, 22)
        Me.TsmiInchY.Text = "inch"
        '
        'TsmiDegY
        '
        Me.TsmiDegY.Name = "TsmiDegY"
        Me.TsmiDegY.Size = New System.Drawing.Size(108, 22)
        Me.TsmiDegY.Text = "deg"
        '
        'GraphicsPositionTracingToolStripMenuItem
        '
        Me.GraphicsPositionTracingToolStripMenuItem.Name = "GraphicsPositionTracingToolStripMenuItem"
        Me.GraphicsPositionTracingToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.GraphicsPositionTracingToolStripMenuItem.Text = "Graphics Position Tracing"
        '
        'GraphicsGridMenuItem
        '
        Me.GraphicsGridMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XGridMenuItem, Me.YGridMenuItem})
        Me.GraphicsGridMenuItem.Name = "GraphicsGridMenuItem"
        Me.GraphicsGridMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.GraphicsGridMenuItem.Text = "Graphics Grid"
        '
        'XGridMenuItem
        '
        Me.XGridMenuItem.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.XGridMenuItem.Name = "XGridMenuItem"
        Me.XGridMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.XGridMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.XGridMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'YGridMenuItem
        '
        Me.YGridMenuItem.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.YGridMenuItem.Name = "YGridMenuItem"
        Me.YGridMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.YGridMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.YGridMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mnuConfigure
        '
        Me.mnuConfigure.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmiMode, Me.TsmiSpeed, Me.TsmiParameter, Me.TsmiHomeSearchMode, Me.TsmiSplitPulse, Me.TsmiUnitName, Me.TsmiFactorySetting})
        Me.mnuConfigure.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuConfigure.Name = "mnuConfigure"
        Me.mnuConfigure.Size = New System.Drawing.Size(99, 20)
        Me.mnuConfigure.Text = "Configure(&C)"
        '
        'TsmiMode
        '
        Me.TsmiMode.Name = "TsmiMode"
        Me.TsmiMode.Size = New System.Drawing.Size(214, 22)
        Me.TsmiMode.Text = "Mode(&M)"
        '
        'TsmiSpeed
        '
        Me.TsmiSpeed.Name = "TsmiSpeed"
        Me.TsmiSpeed.Size = New System.Drawing.Size(214, 22)
        Me.TsmiSpeed.Text = "Speed(&V)"
        '
        'TsmiParameter
        '
        Me.TsmiParameter.Name = "TsmiParameter"
        Me.TsmiParameter.Size = New System.Drawing.Size(214, 22)
        Me.TsmiParameter.Text = "Parameter(&P)"
        '
        'TsmiHomeSearchMode
        '
        Me.TsmiHomeSearchMode.Name = "TsmiHomeSearchMode"
        Me.TsmiHomeSearchMode.Size = New System.Drawing.Size(214, 22)
        Me.TsmiHomeSearchMode.Text = "Home Search Mode(&H)"
        '
        'TsmiSplitPulse
        '
        Me.TsmiSplitPulse.Name = "TsmiSplitPulse"
        Me.TsmiSplitPulse.Size = New System.Drawing.Size(214, 22)
        Me.TsmiSplitPulse.Text = "Split Pulse(&S)"
        '
        'TsmiUnitName
        '
        Me.TsmiUnitName.Name = "TsmiUnitName"
        Me.TsmiUnitName.Size = New System.Drawing.Size(214, 22)
        Me.TsmiUnitName.Text = "Unit Name(&U)"
        '
        'TsmiFactorySetting
        '
        Me.TsmiFactorySetting.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmiProgramClear, Me.TsmiConfigrationClear, Me.TsmiShipmentState})
        Me.TsmiFactorySetting.Name = "TsmiFactorySetting"
        Me.TsmiFactorySetting.Size = New System.Drawing.Size(214, 22)
        Me.TsmiFactorySetting.Text = "Factory setting(&F)"
        '
        'TsmiProgramClear
        '
        Me.TsmiProgramClear.Name = "TsmiProgramClear"
        Me.TsmiProgramClear.Size = New System.Drawing.Size(178, 22)
        Me.TsmiProgramClear.Text = "Program(&P)"
        '
        'TsmiConfigrationClear
        '
        Me.TsmiConfigrationClear.Name = "TsmiConfigrationClear"
        Me.TsmiConfigrationClear.Size = New System.Drawing.Size(178, 22)
        Me.TsmiConfigrationClear.Text = "Configuration(&C)"
        '
        'TsmiShipmentState
        '
        Me.TsmiShipmentState.Name = "TsmiShipmentState"
        Me.TsmiShipmentState.Size = New System.Drawing.Size(178, 22)
        Me.TsmiShipmentState.Text = "All(&A)"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmiVersion})
        Me.mnuHelp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(66, 20)
        Me.mnuHelp.Text = "Help(&H)"
        '
        'TsmiVersion
        '
        Me.TsmiVersion.Name = "TsmiVersion"
        Me.TsmiVersion.Size = New System.Drawing.Size(139, 22)
        Me.TsmiVersion.Text = "Version(&V)"
        '
        'FrmMDIMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(706, 702)
        Me.Controls.Add(Me.MenuStrip)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.Name = "FrmMDIMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "MD51_52 Operation Tool "
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDisplay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConfigure As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiOpen As System.Windows.Forms.ToolStripMenuItem

End Class
