Partial Class FrmConfiguration
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.TabConfig = New System.Windows.Forms.TabControl
		Me._SSTabConfig_TabPage0 = New System.Windows.Forms.TabPage
		Me.LabelModeRunCurrent = New System.Windows.Forms.Label
		Me.LabelModeRestCurrent = New System.Windows.Forms.Label
		Me.LabelModeX = New System.Windows.Forms.Label
		Me.LabelModeY = New System.Windows.Forms.Label
		Me.LabelModeStepResolution = New System.Windows.Forms.Label
		Me.LabelModeAutoCurrentReduction = New System.Windows.Forms.Label
		Me.LabelHardwareLimitStopMode = New System.Windows.Forms.Label
		Me.LabelHardwareLimitActiveLevel = New System.Windows.Forms.Label
		Me.LabelSoftwareLimitEnable = New System.Windows.Forms.Label
		Me.LabelEndPulse = New System.Windows.Forms.Label
		Me.LabelPowerOnHomeSearchStart = New System.Windows.Forms.Label
		Me.LabelPowerOnProgramStart = New System.Windows.Forms.Label
		Me.LabelSoftwareLimitStopMode = New System.Windows.Forms.Label
		Me.LabelStepOutDetectingTiming = New System.Windows.Forms.Label
		Me.LabelStepOutDetection = New System.Windows.Forms.Label
		Me.CmbModRunCurrentX = New System.Windows.Forms.ComboBox
		Me.CmbModRunCurrentY = New System.Windows.Forms.ComboBox
		Me.CmbModRestCurrentX = New System.Windows.Forms.ComboBox
		Me.CmbModRestCurrentY = New System.Windows.Forms.ComboBox
		Me.CmbModStepResolutionX = New System.Windows.Forms.ComboBox
		Me.CmbModStepResolutionY = New System.Windows.Forms.ComboBox
		Me.CmbModAutoCurrentReductionX = New System.Windows.Forms.ComboBox
		Me.CmbModAutoCurrentReductionY = New System.Windows.Forms.ComboBox
		Me.CmbModHardwareLimitStopModeX = New System.Windows.Forms.ComboBox
		Me.CmbModHardwareLimitStopModeY = New System.Windows.Forms.ComboBox
		Me.CmbModHardwareLimitActiveLevelX = New System.Windows.Forms.ComboBox
		Me.CmbModHardwareLimitActiveLevelY = New System.Windows.Forms.ComboBox
		Me.CmbModSoftwareLimitEnableX = New System.Windows.Forms.ComboBox
		Me.CmbModSoftwareLimitEnableY = New System.Windows.Forms.ComboBox
		Me.CmbModSoftwareLimitStopModeX = New System.Windows.Forms.ComboBox
		Me.CmbModSoftwareLimitStopModeY = New System.Windows.Forms.ComboBox
		Me.CmbModEndPulseY = New System.Windows.Forms.ComboBox
		Me.CmbModPowerOnHomeSearchStartX = New System.Windows.Forms.ComboBox
		Me.CmbModPowerOnHomeSearchStartY = New System.Windows.Forms.ComboBox
		Me.CmbModPowerOnProgramStartX = New System.Windows.Forms.ComboBox
		Me.CmbModPowerOnProgramStartY = New System.Windows.Forms.ComboBox
		Me.CmbModEndPulseX = New System.Windows.Forms.ComboBox
		Me.CmbModStepOutDetectingTimingY = New System.Windows.Forms.ComboBox
		Me.CmbModStepOutDetectingTimingX = New System.Windows.Forms.ComboBox
		Me.CmbModStepOutDetectionY = New System.Windows.Forms.ComboBox
		Me.CmbModStepOutDetectionX = New System.Windows.Forms.ComboBox
		Me._SSTabConfig_TabPage1 = New System.Windows.Forms.TabPage
		Me.Label11 = New System.Windows.Forms.Label
		Me.LblInformation = New System.Windows.Forms.Label
		Me.LblDsd4DriveSpeedUnit = New System.Windows.Forms.Label
		Me.LblDsd4DecelTimeUnit = New System.Windows.Forms.Label
		Me.LblDsd4AccelTimeUnit = New System.Windows.Forms.Label
		Me.LblDsd4StartSpeedUnit = New System.Windows.Forms.Label
		Me.LblDsd3DriveSpeedUnit = New System.Windows.Forms.Label
		Me.LblDsd3DecelTimeUnit = New System.Windows.Forms.Label
		Me.LblDsd3AccelTimeUnit = New System.Windows.Forms.Label
		Me.LblDsd3StartSpeedUnit = New System.Windows.Forms.Label
		Me.LblDsd2DriveSpeedUnit = New System.Windows.Forms.Label
		Me.LblDsd2DecelTimeUnit = New System.Windows.Forms.Label
		Me.LblDsd2AccelTimeUnit = New System.Windows.Forms.Label
		Me.LblDsd2StartSpeedUnit = New System.Windows.Forms.Label
		Me.LblDsd1DriveSpeedUnit = New System.Windows.Forms.Label
		Me.LblDsd1DecelTimeUnit = New System.Windows.Forms.Label
		Me.LblDsd1AccelTimeUnit = New System.Windows.Forms.Label
		Me.LblDsd1StartSpeedUnit = New System.Windows.Forms.Label
		Me.LabelSpeedY = New System.Windows.Forms.Label
		Me.LabelSpeedX = New System.Windows.Forms.Label
		Me.LabelSpdSpeed1Dummy = New System.Windows.Forms.Label
		Me.LabelSpdSpeed1DecelerationTime = New System.Windows.Forms.Label
		Me.LabelSpdSpeed1Mode = New System.Windows.Forms.Label
		Me.LabelSpdSpeed1StartSpeed = New System.Windows.Forms.Label
		Me.LabelSpdSpeed1DriveSpeed = New System.Windows.Forms.Label
		Me.LabelSpdSpeed1AccelerationTime = New System.Windows.Forms.Label
		Me.LabelSpdSpeed2Dummy = New System.Windows.Forms.Label
		Me.LabelSpdSpeed2DecelerationTime = New System.Windows.Forms.Label
		Me.LabelSpdSpeed2Mode = New System.Windows.Forms.Label
		Me.LabelSpdSpeed2StartSpeed = New System.Windows.Forms.Label
		Me.LabelSpdSpeed2DriveSpeed = New System.Windows.Forms.Label
		Me.LabelSpdSpeed2AccelerationTime = New System.Windows.Forms.Label
		Me.LabelSpdSpeed3Dummy = New System.Windows.Forms.Label
		Me.LabelSpdSpeed3DecelerationTime = New System.Windows.Forms.Label
		Me.LabelSpdSpeed3Mode = New System.Windows.Forms.Label
		Me.LabelSpdSpeed3StartSpeed = New System.Windows.Forms.Label
		Me.LabelSpdSpeed3DriveSpeed = New System.Windows.Forms.Label
		Me.LabelSpdSpeed3AccelerationTime = New System.Windows.Forms.Label
		Me.LabelSpdSpeed4Dummy = New System.Windows.Forms.Label
		Me.LabelSpdSpeed4DecelerationTime = New System.Windows.Forms.Label
		Me.LabelSpdSpeed4Mode = New System.Windows.Forms.Label
		Me.LabelSpdSpeed4StartSpeed = New System.Windows.Forms.Label
		Me.LabelSpdSpeed4DriveSpeed = New System.Windows.Forms.Label
		Me.LabelSpdSpeed4AccelerationTime = New System.Windows.Forms.Label
		Me.CmbDsd1ModeX = New System.Windows.Forms.ComboBox
		Me.CmbDsd1ModeY = New System.Windows.Forms.ComboBox
		Me.TxtDsd1StartSpeedX = New System.Windows.Forms.TextBox
		Me.TxtDsd1StartSpeedY = New System.Windows.Forms.TextBox
		Me.TxtDsd1DriveSpeedX = New System.Windows.Forms.TextBox
		Me.TxtDsd1DriveSpeedY = New System.Windows.Forms.TextBox
		Me.TxtDsd1AccelerationTimeX = New System.Windows.Forms.TextBox
		Me.TxtDsd1AccelerationTimeY = New System.Windows.Forms.TextBox
		Me.TxtDsd1DecelerationTimeX = New System.Windows.Forms.TextBox
		Me.TxtDsd1DecelerationTimeY = New System.Windows.Forms.TextBox
		Me.CmbDsd2ModeX = New System.Windows.Forms.ComboBox
		Me.CmbDsd2ModeY = New System.Windows.Forms.ComboBox
		Me.TxtDsd2StartSpeedX = New System.Windows.Forms.TextBox
		Me.TxtDsd2StartSpeedY = New System.Windows.Forms.TextBox
		Me.TxtDsd2DriveSpeedX = New System.Windows.Forms.TextBox
		Me.TxtDsd2DriveSpeedY = New System.Windows.Forms.TextBox
		Me.TxtDsd2AccelerationTimeX = New System.Windows.Forms.TextBox
		Me.TxtDsd2AccelerationTimeY = New System.Windows.Forms.TextBox
		Me.TxtDsd2DecelerationTimeX = New System.Windows.Forms.TextBox
		Me.TxtDsd2DecelerationTimeY = New System.Windows.Forms.TextBox
		Me.CmbDsd3ModeX = New System.Windows.Forms.ComboBox
		Me.CmbDsd3ModeY = New System.Windows.Forms.ComboBox
		Me.TxtDsd3StartSpeedX = New System.Windows.Forms.TextBox
		Me.TxtDsd3StartSpeedY = New System.Windows.Forms.TextBox
		Me.TxtDsd3DriveSpeedX = New System.Windows.Forms.TextBox
		Me.TxtDsd3DriveSpeedY = New System.Windows.Forms.TextBox
		Me.TxtDsd3AccelerationTimeX = New System.Windows.Forms.TextBox
		Me.TxtDsd3AccelerationTimeY = New System.Windows.Forms.TextBox
		Me.TxtDsd3DecelerationTimeX = New System.Windows.Forms.TextBox
		Me.TxtDsd3DecelerationTimeY = New System.Windows.Forms.TextBox
		Me.CmbDsd4ModeX = New System.Windows.Forms.ComboBox
		Me.CmbDsd4ModeY = New System.Windows.Forms.ComboBox
		Me.TxtDsd4StartSpeedX = New System.Windows.Forms.TextBox
		Me.TxtDsd4StartSpeedY = New System.Windows.Forms.TextBox
		Me.TxtDsd4DriveSpeedX = New System.Windows.Forms.TextBox
		Me.TxtDsd4DriveSpeedY = New System.Windows.Forms.TextBox
		Me.TxtDsd4AccelerationTimeX = New System.Windows.Forms.TextBox
		Me.TxtDsd4AccelerationTimeY = New System.Windows.Forms.TextBox
		Me.TxtDsd4DecelerationTimeX = New System.Windows.Forms.TextBox
		Me.TxtDsd4DecelerationTimeY = New System.Windows.Forms.TextBox
		Me.GbxDsdGuide = New System.Windows.Forms.GroupBox
		Me.LblRangeSpeed = New System.Windows.Forms.Label
		Me.PicSpeedMode = New System.Windows.Forms.PictureBox
		Me._SSTabConfig_TabPage2 = New System.Windows.Forms.TabPage
		Me.Btn_PulseScaleCalculation = New System.Windows.Forms.Button
		Me.Btn_EncoderScaleCalculation = New System.Windows.Forms.Button
		Me.LblPrmSoftwareLimitMinusUnitY = New System.Windows.Forms.Label
		Me.LblPrmSoftwareLimitPlusUnitY = New System.Windows.Forms.Label
		Me.LabelHomeSearchLowSpeedUnitY = New System.Windows.Forms.Label
		Me.LabelParEndPulseWidth_UnitY = New System.Windows.Forms.Label
		Me.LabelParPostTimer3_UnitY = New System.Windows.Forms.Label
		Me.LabelParPostTimer2_UnitY = New System.Windows.Forms.Label
		Me.LabelParPostTimer1_UnitY = New System.Windows.Forms.Label
		Me.LblPrmHomeSearchOffsetUnitY = New System.Windows.Forms.Label
		Me.LabelHomeSearchLowSpeedUnit = New System.Windows.Forms.Label
		Me.GbxInformationPrm = New System.Windows.Forms.GroupBox
		Me.LblPrmInformation = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.LblPrmHomeSearchOffsetUnit = New System.Windows.Forms.Label
		Me.LblPrmSoftwareLimitMinusUnit = New System.Windows.Forms.Label
		Me.LblPrmSoftwareLimitPlusUnit = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.LabelHomeSearchLowSpeed = New System.Windows.Forms.Label
		Me.TxtPrmHomeSearchLowSpeedY = New System.Windows.Forms.TextBox
		Me.TxtPrmHomeSearchLowSpeedX = New System.Windows.Forms.TextBox
		Me.LabelParY = New System.Windows.Forms.Label
		Me.LabelParX = New System.Windows.Forms.Label
		Me.LabelParPostTimer1 = New System.Windows.Forms.Label
		Me.LabelParPostTimer2 = New System.Windows.Forms.Label
		Me.LabelParPostTimer3 = New System.Windows.Forms.Label
		Me.LabelParHomeSearchOffset = New System.Windows.Forms.Label
		Me.LabelParSoftwareLimitPlus = New System.Windows.Forms.Label
		Me.LabelParSoftwareLimitMinus = New System.Windows.Forms.Label
		Me.LabelParEndPulseWidth = New System.Windows.Forms.Label
		Me.LabelParPulseScaleNumeration = New System.Windows.Forms.Label
		Me.LabelParPulseScaleDenomition = New System.Windows.Forms.Label
		Me.LabelEncoderScaleNumeration = New System.Windows.Forms.Label
		Me.LabelEncoderScaleDenomination = New System.Windows.Forms.Label
		Me.LabelStepOutDifferential = New System.Windows.Forms.Label
		Me.TxtPrmPostTimer1X = New System.Windows.Forms.TextBox
		Me.TxtPrmPostTimer1Y = New System.Windows.Forms.TextBox
		Me.TxtPrmPostTimer2X = New System.Windows.Forms.TextBox
		Me.TxtPrmPostTimer2Y = New System.Windows.Forms.TextBox
		Me.TxtPrmPostTimer3X = New System.Windows.Forms.TextBox
		Me.TxtPrmPostTimer3Y = New System.Windows.Forms.TextBox
		Me.TxtPrmHomeSearchOffsetX = New System.Windows.Forms.TextBox
		Me.TxtPrmHomeSearchOffsetY = New System.Windows.Forms.TextBox
		Me.TxtPrmSoftwareLimitPlusX = New System.Windows.Forms.TextBox
		Me.TxtPrmSoftwareLimitPlusY = New System.Windows.Forms.TextBox
		Me.TxtPrmSoftwareLimitMinusX = New System.Windows.Forms.TextBox
		Me.TxtPrmSoftwareLimitMinusY = New System.Windows.Forms.TextBox
		Me.TxtPrmEndPulseWidthX = New System.Windows.Forms.TextBox
		Me.TxtPrmEndPulseWidthY = New System.Windows.Forms.TextBox
		Me.TxtPrmPulseScaleNumerationX = New System.Windows.Forms.TextBox
		Me.TxtPrmPulseScaleNumerationY = New System.Windows.Forms.TextBox
		Me.TxtPrmPulseScaleDenominationX = New System.Windows.Forms.TextBox
		Me.TxtPrmPulseScaleDenominationY = New System.Windows.Forms.TextBox
		Me.GbxPrmGuide = New System.Windows.Forms.GroupBox
		Me.LblRangeParameter = New System.Windows.Forms.Label
		Me.TxtPrmEncoderScaleNumerationY = New System.Windows.Forms.TextBox
		Me.TxtPrmEncoderScaleNumerationX = New System.Windows.Forms.TextBox
		Me.TxtPrmEncoderScaleDenominationY = New System.Windows.Forms.TextBox
		Me.TxtPrmEncoderScaleDenominationX = New System.Windows.Forms.TextBox
		Me.TxtPrmStepOutDifferentialY = New System.Windows.Forms.TextBox
		Me.TxtPrmStepOutDifferentialX = New System.Windows.Forms.TextBox
		Me._SSTabConfig_TabPage3 = New System.Windows.Forms.TabPage
		Me.GbxInformationHom = New System.Windows.Forms.GroupBox
		Me.LblHomInformation = New System.Windows.Forms.Label
		Me.LabelSenserSignal = New System.Windows.Forms.Label
		Me.LabelHomeSearchModeX = New System.Windows.Forms.Label
		Me.LabelHomeSearchModeY = New System.Windows.Forms.Label
		Me.LabelHomeSignalLevel = New System.Windows.Forms.Label
		Me.LabelZSignalLevel = New System.Windows.Forms.Label
		Me.LabelStep1Enable = New System.Windows.Forms.Label
		Me.LabelStep1Direction = New System.Windows.Forms.Label
		Me.LabelStep2Enable = New System.Windows.Forms.Label
		Me.LabelStep2Direction = New System.Windows.Forms.Label
		Me.LabelStep3Enable = New System.Windows.Forms.Label
		Me.LabelStep3Direction = New System.Windows.Forms.Label
		Me.Label1Step4Enable = New System.Windows.Forms.Label
		Me.LabelPositionClear = New System.Windows.Forms.Label
		Me.CmbHomSenserSignalX = New System.Windows.Forms.ComboBox
		Me.CmbHomSenserSignalY = New System.Windows.Forms.ComboBox
		Me.CmbHomHomeSignalLevelX = New System.Windows.Forms.ComboBox
		Me.CmbHomHomeSignalLevelY = New System.Windows.Forms.ComboBox
		Me.CmbHomZSignalLevelX = New System.Windows.Forms.ComboBox
		Me.CmbHomZSignalLevelY = New System.Windows.Forms.ComboBox
		Me.CmbHomStep1EnableX = New System.Windows.Forms.ComboBox
		Me.CmbHomStep1EnableY = New System.Windows.Forms.ComboBox
		Me.CmbHomStep1DirectionX = New System.Windows.Forms.ComboBox
		Me.CmbHomStep1DirectionY = New System.Windows.Forms.ComboBox
		Me.CmbHomStep2EnableX = New System.Windows.Forms.ComboBox
		Me.CmbHomStep2EnableY = New System.Windows.Forms.ComboBox
		Me.CmbHomStep2DirectionX = New System.Windows.Forms.ComboBox
		Me.CmbHomStep2DirectionY = New System.Windows.Forms.ComboBox
		Me.CmbHomStep3EnableX = New System.Windows.Forms.ComboBox
		Me.CmbHomStep3EnableY = New System.Windows.Forms.ComboBox
		Me.CmbHomStep3DirectionX = New System.Windows.Forms.ComboBox
		Me.CmbHomStep3DirectionY = New System.Windows.Forms.ComboBox
		Me.CmbHomStep4EnableX = New System.Windows.Forms.ComboBox
		Me.CmbHomStep4EnableY = New System.Windows.Forms.ComboBox
		Me.CmbHomPositionClearX = New System.Windows.Forms.ComboBox
		Me.CmbHomPositionClearY = New System.Windows.Forms.ComboBox
		Me._SSTabConfig_TabPage4 = New System.Windows.Forms.TabPage
		Me.PicSplitPulse = New System.Windows.Forms.PictureBox
		Me.LabelOptSplitPulse1PulseWidth = New System.Windows.Forms.Label
		Me.LabelOptSplitPulse1SplitLength = New System.Windows.Forms.Label
		Me.LabelOptSplitPulse1Dummy = New System.Windows.Forms.Label
		Me.LabelOptSplitPulseX = New System.Windows.Forms.Label
		Me.LabelOptSplitPulseY = New System.Windows.Forms.Label
		Me.LabelOptSplitPulse1PulseCount = New System.Windows.Forms.Label
		Me.LabelOptSplitPulse2Dummy = New System.Windows.Forms.Label
		Me.LabelOptSplitPulse2SplitLength = New System.Windows.Forms.Label
		Me.LabelOptSplitPulse2PulseWidth = New System.Windows.Forms.Label
		Me.LabelOptSplitPulse2PulseCount = New System.Windows.Forms.Label
		Me.LabelOptSplitPulse3Dummy = New System.Windows.Forms.Label
		Me.LabelOptSplitPulse3SplitLength = New System.Windows.Forms.Label
		Me.LabelOptSplitPulse3PulseWidth = New System.Windows.Forms.Label
		Me.LabelOptSplitPulse3PulseCount = New System.Windows.Forms.Label
		Me.LabelOptSplitPulse4Dummy = New System.Windows.Forms.Label
		Me.LabelOptSplitPulse4SplitLength = New System.Windows.Forms.Label
		Me.LabelOptSplitPulse4PulseWidth = New System.Windows.Forms.Label
		Me.LabelOptSplitPulse4PulseCount = New System.Windows.Forms.Label
		Me.TxtSpd1SplitLengthX = New System.Windows.Forms.TextBox
		Me.TxtSpd1SplitLengthY = New System.Windows.Forms.TextBox
		Me.TxtSpd1PulseWidthX = New System.Windows.Forms.TextBox
		Me.TxtSpd1PulseWidthY = New System.Windows.Forms.TextBox
		Me.TxtSpd1PulseCountX = New System.Windows.Forms.TextBox
		Me.TxtSpd1PulseCountY = New System.Windows.Forms.TextBox
		Me.TxtSpd2SplitLengthX = New System.Windows.Forms.TextBox
		Me.TxtSpd2SplitLengthY = New System.Windows.Forms.TextBox
		Me.TxtSpd2PulseWidthX = New System.Windows.Forms.TextBox
		Me.TxtSpd2PulseWidthY = New System.Windows.Forms.TextBox
		Me.TxtSpd2PulseCountX = New System.Windows.Forms.TextBox
		Me.TxtSpd2PulseCountY = New System.Windows.Forms.TextBox
		Me.TxtSpd3SplitLengthX = New System.Windows.Forms.TextBox
		Me.TxtSpd3SplitLengthY = New System.Windows.Forms.TextBox
		Me.TxtSpd3PulseWidthX = New System.Windows.Forms.TextBox
		Me.TxtSpd3PulseWidthY = New System.Windows.Forms.TextBox
		Me.TxtSpd3PulseCountX = New System.Windows.Forms.TextBox
		Me.TxtSpd3PulseCountY = New System.Windows.Forms.TextBox
		Me.TxtSpd4SplitLengthX = New System.Windows.Forms.TextBox
		Me.TxtSpd4SplitLengthY = New System.Windows.Forms.TextBox
		Me.TxtSpd4PulseWidthX = New System.Windows.Forms.TextBox
		Me.TxtSpd4PulseWidthY = New System.Windows.Forms.TextBox
		Me.TxtSpd4PulseCountX = New System.Windows.Forms.TextBox
		Me.TxtSpd4PulseCountY = New System.Windows.Forms.TextBox
		Me.GbxSpdGuide = New System.Windows.Forms.GroupBox
		Me.LblRangeSplitPulse = New System.Windows.Forms.Label
		Me.PicSplitPulseJpn = New System.Windows.Forms.PictureBox
		Me._SSTabConfig_TabPage5 = New System.Windows.Forms.TabPage
		Me.GroupBox_UnitNameCaution = New System.Windows.Forms.GroupBox
		Me.UnitNameCaution = New System.Windows.Forms.Label
		Me.BtnUnitNameDownload = New System.Windows.Forms.Button
		Me.TextBoxUnitName = New System.Windows.Forms.TextBox
		Me.LabelUnitName = New System.Windows.Forms.Label
		Me.PicConditionOn = New System.Windows.Forms.PictureBox
		Me.LabelCondition = New System.Windows.Forms.Label
		Me.PicConditionOff = New System.Windows.Forms.PictureBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.ConfigurationLabelUnitName = New System.Windows.Forms.Label
		Me.LblFileLabel = New System.Windows.Forms.Label
		Me.LblPrg_FileName = New System.Windows.Forms.Label
		Me.GcZoom1 = New GrapeCity.Win.MultiTouch.GcZoom(Me.components)
		Me.BtnCancel = New ButtonEx.ButtonEx
		Me.BtnApply = New ButtonEx.ButtonEx
		Me.TabConfig.SuspendLayout()
		Me._SSTabConfig_TabPage0.SuspendLayout()
		Me._SSTabConfig_TabPage1.SuspendLayout()
		Me.GbxDsdGuide.SuspendLayout()
		CType(Me.PicSpeedMode, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._SSTabConfig_TabPage2.SuspendLayout()
		Me.GbxInformationPrm.SuspendLayout()
		Me.GbxPrmGuide.SuspendLayout()
		Me._SSTabConfig_TabPage3.SuspendLayout()
		Me.GbxInformationHom.SuspendLayout()
		Me._SSTabConfig_TabPage4.SuspendLayout()
		CType(Me.PicSplitPulse, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GbxSpdGuide.SuspendLayout()
		CType(Me.PicSplitPulseJpn, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._SSTabConfig_TabPage5.SuspendLayout()
		Me.GroupBox_UnitNameCaution.SuspendLayout()
		CType(Me.PicConditionOn, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicConditionOff, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'TabConfig
		'
		Me.TabConfig.Controls.Add(Me._SSTabConfig_TabPage0)
		Me.TabConfig.Controls.Add(Me._SSTabConfig_TabPage1)
		Me.TabConfig.Controls.Add(Me._SSTabConfig_TabPage2)
		Me.TabConfig.Controls.Add(Me._SSTabConfig_TabPage3)
		Me.TabConfig.Controls.Add(Me._SSTabConfig_TabPage4)
		Me.TabConfig.Controls.Add(Me._SSTabConfig_TabPage5)
		Me.TabConfig.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabConfig.ItemSize = New System.Drawing.Size(42, 18)
		Me.TabConfig.Location = New System.Drawing.Point(11, 40)
		Me.TabConfig.Name = "TabConfig"
		Me.TabConfig.SelectedIndex = 1
		Me.TabConfig.Size = New System.Drawing.Size(760, 516)
		Me.TabConfig.TabIndex = 4
		'
		'_SSTabConfig_TabPage0
		'
		Me._SSTabConfig_TabPage0.BackColor = System.Drawing.SystemColors.Control
		Me._SSTabConfig_TabPage0.Controls.Add(Me.LabelModeRunCurrent)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.LabelModeRestCurrent)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.LabelModeX)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.LabelModeY)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.LabelModeStepResolution)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.LabelModeAutoCurrentReduction)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.LabelHardwareLimitStopMode)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.LabelHardwareLimitActiveLevel)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.LabelSoftwareLimitEnable)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.LabelEndPulse)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.LabelPowerOnHomeSearchStart)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.LabelPowerOnProgramStart)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.LabelSoftwareLimitStopMode)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.LabelStepOutDetectingTiming)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.LabelStepOutDetection)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModRunCurrentX)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModRunCurrentY)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModRestCurrentX)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModRestCurrentY)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModStepResolutionX)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModStepResolutionY)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModAutoCurrentReductionX)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModAutoCurrentReductionY)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModHardwareLimitStopModeX)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModHardwareLimitStopModeY)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModHardwareLimitActiveLevelX)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModHardwareLimitActiveLevelY)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModSoftwareLimitEnableX)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModSoftwareLimitEnableY)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModSoftwareLimitStopModeX)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModSoftwareLimitStopModeY)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModEndPulseY)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModPowerOnHomeSearchStartX)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModPowerOnHomeSearchStartY)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModPowerOnProgramStartX)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModPowerOnProgramStartY)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModEndPulseX)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModStepOutDetectingTimingY)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModStepOutDetectingTimingX)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModStepOutDetectionY)
		Me._SSTabConfig_TabPage0.Controls.Add(Me.CmbModStepOutDetectionX)
		Me._SSTabConfig_TabPage0.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._SSTabConfig_TabPage0.Location = New System.Drawing.Point(4, 22)
		Me._SSTabConfig_TabPage0.Name = "_SSTabConfig_TabPage0"
		Me._SSTabConfig_TabPage0.Size = New System.Drawing.Size(752, 490)
		Me._SSTabConfig_TabPage0.TabIndex = 0
		Me._SSTabConfig_TabPage0.Text = "Mode"
		'
		'LabelModeRunCurrent
		'
		Me.LabelModeRunCurrent.BackColor = System.Drawing.Color.Black
		Me.LabelModeRunCurrent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelModeRunCurrent.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelModeRunCurrent.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelModeRunCurrent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelModeRunCurrent.Location = New System.Drawing.Point(16, 37)
		Me.LabelModeRunCurrent.Name = "LabelModeRunCurrent"
		Me.LabelModeRunCurrent.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelModeRunCurrent.Size = New System.Drawing.Size(180, 20)
		Me.LabelModeRunCurrent.TabIndex = 4
		Me.LabelModeRunCurrent.Text = "Run Current  [A]"
		Me.LabelModeRunCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelModeRestCurrent
		'
		Me.LabelModeRestCurrent.BackColor = System.Drawing.Color.Black
		Me.LabelModeRestCurrent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelModeRestCurrent.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelModeRestCurrent.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelModeRestCurrent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelModeRestCurrent.Location = New System.Drawing.Point(16, 59)
		Me.LabelModeRestCurrent.Name = "LabelModeRestCurrent"
		Me.LabelModeRestCurrent.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelModeRestCurrent.Size = New System.Drawing.Size(180, 20)
		Me.LabelModeRestCurrent.TabIndex = 5
		Me.LabelModeRestCurrent.Text = "Rest Current  [%]"
		Me.LabelModeRestCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelModeX
		'
		Me.LabelModeX.BackColor = System.Drawing.Color.Black
		Me.LabelModeX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelModeX.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelModeX.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelModeX.ForeColor = System.Drawing.Color.Lime
		Me.LabelModeX.Location = New System.Drawing.Point(197, 15)
		Me.LabelModeX.Name = "LabelModeX"
		Me.LabelModeX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelModeX.Size = New System.Drawing.Size(115, 20)
		Me.LabelModeX.TabIndex = 32
		Me.LabelModeX.Text = "X"
		Me.LabelModeX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'LabelModeY
		'
		Me.LabelModeY.BackColor = System.Drawing.Color.Black
		Me.LabelModeY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelModeY.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelModeY.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelModeY.ForeColor = System.Drawing.Color.Lime
		Me.LabelModeY.Location = New System.Drawing.Point(314, 15)
		Me.LabelModeY.Name = "LabelModeY"
		Me.LabelModeY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelModeY.Size = New System.Drawing.Size(115, 20)
		Me.LabelModeY.TabIndex = 33
		Me.LabelModeY.Text = "Y"
		Me.LabelModeY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'LabelModeStepResolution
		'
		Me.LabelModeStepResolution.BackColor = System.Drawing.Color.Black
		Me.LabelModeStepResolution.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelModeStepResolution.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelModeStepResolution.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelModeStepResolution.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelModeStepResolution.Location = New System.Drawing.Point(16, 81)
		Me.LabelModeStepResolution.Name = "LabelModeStepResolution"
		Me.LabelModeStepResolution.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelModeStepResolution.Size = New System.Drawing.Size(180, 20)
		Me.LabelModeStepResolution.TabIndex = 34
		Me.LabelModeStepResolution.Text = "Step Resolution"
		Me.LabelModeStepResolution.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelModeAutoCurrentReduction
		'
		Me.LabelModeAutoCurrentReduction.BackColor = System.Drawing.Color.Black
		Me.LabelModeAutoCurrentReduction.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelModeAutoCurrentReduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelModeAutoCurrentReduction.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelModeAutoCurrentReduction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelModeAutoCurrentReduction.Location = New System.Drawing.Point(16, 103)
		Me.LabelModeAutoCurrentReduction.Name = "LabelModeAutoCurrentReduction"
		Me.LabelModeAutoCurrentReduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelModeAutoCurrentReduction.Size = New System.Drawing.Size(180, 20)
		Me.LabelModeAutoCurrentReduction.TabIndex = 75
		Me.LabelModeAutoCurrentReduction.Text = "Auto Current Reduction"
		Me.LabelModeAutoCurrentReduction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelHardwareLimitStopMode
		'
		Me.LabelHardwareLimitStopMode.BackColor = System.Drawing.Color.Black
		Me.LabelHardwareLimitStopMode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelHardwareLimitStopMode.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelHardwareLimitStopMode.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelHardwareLimitStopMode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelHardwareLimitStopMode.Location = New System.Drawing.Point(16, 125)
		Me.LabelHardwareLimitStopMode.Name = "LabelHardwareLimitStopMode"
		Me.LabelHardwareLimitStopMode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelHardwareLimitStopMode.Size = New System.Drawing.Size(180, 20)
		Me.LabelHardwareLimitStopMode.TabIndex = 76
		Me.LabelHardwareLimitStopMode.Text = "Hardware Limit Stop Mode"
		Me.LabelHardwareLimitStopMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelHardwareLimitActiveLevel
		'
		Me.LabelHardwareLimitActiveLevel.BackColor = System.Drawing.Color.Black
		Me.LabelHardwareLimitActiveLevel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelHardwareLimitActiveLevel.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelHardwareLimitActiveLevel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelHardwareLimitActiveLevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelHardwareLimitActiveLevel.Location = New System.Drawing.Point(16, 147)
		Me.LabelHardwareLimitActiveLevel.Name = "LabelHardwareLimitActiveLevel"
		Me.LabelHardwareLimitActiveLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelHardwareLimitActiveLevel.Size = New System.Drawing.Size(180, 20)
		Me.LabelHardwareLimitActiveLevel.TabIndex = 77
		Me.LabelHardwareLimitActiveLevel.Text = "Hardware Limit Active Level"
		Me.LabelHardwareLimitActiveLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelSoftwareLimitEnable
		'
		Me.LabelSoftwareLimitEnable.BackColor = System.Drawing.Color.Black
		Me.LabelSoftwareLimitEnable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelSoftwareLimitEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelSoftwareLimitEnable.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelSoftwareLimitEnable.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelSoftwareLimitEnable.Location = New System.Drawing.Point(16, 169)
		Me.LabelSoftwareLimitEnable.Name = "LabelSoftwareLimitEnable"
		Me.LabelSoftwareLimitEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelSoftwareLimitEnable.Size = New System.Drawing.Size(180, 20)
		Me.LabelSoftwareLimitEnable.TabIndex = 78
		Me.LabelSoftwareLimitEnable.Text = "Software Limit"
		Me.LabelSoftwareLimitEnable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelEndPulse
		'
		Me.LabelEndPulse.BackColor = System.Drawing.Color.Black
		Me.LabelEndPulse.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelEndPulse.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelEndPulse.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelEndPulse.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelEndPulse.Location = New System.Drawing.Point(16, 213)
		Me.LabelEndPulse.Name = "LabelEndPulse"
		Me.LabelEndPulse.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelEndPulse.Size = New System.Drawing.Size(180, 20)
		Me.LabelEndPulse.TabIndex = 79
		Me.LabelEndPulse.Text = "End Pulse"
		Me.LabelEndPulse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelPowerOnHomeSearchStart
		'
		Me.LabelPowerOnHomeSearchStart.BackColor = System.Drawing.Color.Black
		Me.LabelPowerOnHomeSearchStart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelPowerOnHomeSearchStart.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelPowerOnHomeSearchStart.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelPowerOnHomeSearchStart.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelPowerOnHomeSearchStart.Location = New System.Drawing.Point(16, 279)
		Me.LabelPowerOnHomeSearchStart.Name = "LabelPowerOnHomeSearchStart"
		Me.LabelPowerOnHomeSearchStart.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelPowerOnHomeSearchStart.Size = New System.Drawing.Size(180, 20)
		Me.LabelPowerOnHomeSearchStart.TabIndex = 80
		Me.LabelPowerOnHomeSearchStart.Text = "Power On Home Search Start"
		Me.LabelPowerOnHomeSearchStart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelPowerOnProgramStart
		'
		Me.LabelPowerOnProgramStart.BackColor = System.Drawing.Color.Black
		Me.LabelPowerOnProgramStart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelPowerOnProgramStart.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelPowerOnProgramStart.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelPowerOnProgramStart.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelPowerOnProgramStart.Location = New System.Drawing.Point(16, 301)
		Me.LabelPowerOnProgramStart.Name = "LabelPowerOnProgramStart"
		Me.LabelPowerOnProgramStart.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelPowerOnProgramStart.Size = New System.Drawing.Size(180, 20)
		Me.LabelPowerOnProgramStart.TabIndex = 81
		Me.LabelPowerOnProgramStart.Text = "Power On Program Start"
		Me.LabelPowerOnProgramStart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelSoftwareLimitStopMode
		'
		Me.LabelSoftwareLimitStopMode.BackColor = System.Drawing.Color.Black
		Me.LabelSoftwareLimitStopMode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelSoftwareLimitStopMode.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelSoftwareLimitStopMode.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelSoftwareLimitStopMode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelSoftwareLimitStopMode.Location = New System.Drawing.Point(16, 191)
		Me.LabelSoftwareLimitStopMode.Name = "LabelSoftwareLimitStopMode"
		Me.LabelSoftwareLimitStopMode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelSoftwareLimitStopMode.Size = New System.Drawing.Size(180, 20)
		Me.LabelSoftwareLimitStopMode.TabIndex = 82
		Me.LabelSoftwareLimitStopMode.Text = "Software Limit Stop Mode"
		Me.LabelSoftwareLimitStopMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelStepOutDetectingTiming
		'
		Me.LabelStepOutDetectingTiming.BackColor = System.Drawing.Color.Black
		Me.LabelStepOutDetectingTiming.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelStepOutDetectingTiming.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelStepOutDetectingTiming.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelStepOutDetectingTiming.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelStepOutDetectingTiming.Location = New System.Drawing.Point(16, 257)
		Me.LabelStepOutDetectingTiming.Name = "LabelStepOutDetectingTiming"
		Me.LabelStepOutDetectingTiming.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelStepOutDetectingTiming.Size = New System.Drawing.Size(180, 20)
		Me.LabelStepOutDetectingTiming.TabIndex = 246
		Me.LabelStepOutDetectingTiming.Text = "Step Out Detecting Timing"
		Me.LabelStepOutDetectingTiming.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelStepOutDetection
		'
		Me.LabelStepOutDetection.BackColor = System.Drawing.Color.Black
		Me.LabelStepOutDetection.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelStepOutDetection.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelStepOutDetection.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelStepOutDetection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.LabelStepOutDetection.Location = New System.Drawing.Point(16, 235)
		Me.LabelStepOutDetection.Name = "LabelStepOutDetection"
		Me.LabelStepOutDetection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelStepOutDetection.Size = New System.Drawing.Size(180, 20)
		Me.LabelStepOutDetection.TabIndex = 247
		Me.LabelStepOutDetection.Text = "Step Out Detection"
		Me.LabelStepOutDetection.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'CmbModRunCurrentX
		'
		Me.CmbModRunCurrentX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbModRunCurrentX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbModRunCurrentX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbModRunCurrentX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbModRunCurrentX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbModRunCurrentX.Location = New System.Drawing.Point(197, 36)
		Me.CmbModRunCurrentX.Name = "CmbModRunCurrentX"
		Me.CmbModRunCurrentX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbModRunCurrentX.Size = New System.Drawing.Size(115, 21)
		Me.CmbModRunCurrentX.TabIndex = 6
		'
		'CmbModRunCurrentY
		'
		Me.CmbModRunCurrentY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbModRunCurrentY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbModRunCurrentY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbModRunCurrentY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbModRunCurrentY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbModRunCurrentY.Location = New System.Drawing.Point(314, 36)
		Me.CmbModRunCurrentY.Name = "CmbModRunCurrentY"
		Me.CmbModRunCurrentY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbModRunCurrentY.Size = New System.Drawing.Size(115, 21)
		Me.CmbModRunCurrentY.TabIndex = 7
		'
		'CmbModRestCurrentX
		'
		Me.CmbModRestCurrentX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbModRestCurrentX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbModRestCurrentX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbModRestCurrentX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbModRestCurrentX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbModRestCurrentX.Location = New System.Drawing.Point(197, 58)
		Me.CmbModRestCurrentX.Name = "CmbModRestCurrentX"
		Me.CmbModRestCurrentX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbModRestCurrentX.Size = New System.Drawing.Size(115, 21)
		Me.CmbModRestCurrentX.TabIndex = 8
		'
		'CmbModRestCurrentY
		'
		Me.CmbModRestCurrentY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbModRestCurrentY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbModRestCurrentY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbModRestCurrentY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbModRestCurrentY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbModRestCurrentY.Location = New System.Drawing.Point(314, 58)
		Me.CmbModRestCurrentY.Name = "CmbModRestCurrentY"
		Me.CmbModRestCurrentY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbModRestCurrentY.Size = New System.Drawing.Size(115, 21)
		Me.CmbModRestCurrentY.TabIndex = 9
		'
		'CmbModStepResolutionX
		'
		Me.CmbModStepResolutionX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbModStepResolutionX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbModStepResolutionX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbModStepResolutionX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbModStepResolutionX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbModStepResolutionX.Location = New System.Drawing.Point(197, 80)
		Me.CmbModStepResolutionX.Name = "CmbModStepResolutionX"
		Me.CmbModStepResolutionX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbModStepResolutionX.Size = New System.Drawing.Size(115, 21)
		Me.CmbModStepResolutionX.TabIndex = 10
		'
		'CmbModStepResolutionY
		'
		Me.CmbModStepResolutionY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbModStepResolutionY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbModStepResolutionY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbModStepResolutionY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbModStepResolutionY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbModStepResolutionY.Location = New System.Drawing.Point(314, 80)
		Me.CmbModStepResolutionY.Name = "CmbModStepResolutionY"
		Me.CmbModStepResolutionY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbModStepResolutionY.Size = New System.Drawing.Size(115, 21)
		Me.CmbModStepResolutionY.TabIndex = 11
		'
		'CmbModAutoCurrentReductionX
		'
		Me.CmbModAutoCurrentReductionX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbModAutoCurrentReductionX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbModAutoCurrentReductionX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbModAutoCurrentReductionX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbModAutoCurrentReductionX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbModAutoCurrentReductionX.Location = New System.Drawing.Point(197, 102)
		Me.CmbModAutoCurrentReductionX.Name = "CmbModAutoCurrentReductionX"
		Me.CmbModAutoCurrentReductionX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbModAutoCurrentReductionX.Size = New System.Drawing.Size(115, 21)
		Me.CmbModAutoCurrentReductionX.TabIndex = 12
		'
		'CmbModAutoCurrentReductionY
		'
		Me.CmbModAutoCurrentReductionY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbModAutoCurrentReductionY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbModAutoCurrentReductionY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbModAutoCurrentReductionY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbModAutoCurrentReductionY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbModAutoCurrentReductionY.Location = New System.Drawing.Point(314, 102)
		Me.CmbModAutoCurrentReductionY.Name = "CmbModAutoCurrentReductionY"
		Me.CmbModAutoCurrentReductionY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbModAutoCurrentReductionY.Size = New System.Drawing.Size(115, 21)
		Me.CmbModAutoCurrentReductionY.TabIndex = 13
		'
		'CmbModHardwareLimitStopModeX
		'
		Me.CmbModHardwareLimitStopModeX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbModHardwareLimitStopModeX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbModHardwareLimitStopModeX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbModHardwareLimitStopModeX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbModHardwareLimitStopModeX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbModHardwareLimitStopModeX.Location = New System.Drawing.Point(197, 124)
		Me.CmbModHardwareLimitStopModeX.Name = "CmbModHardwareLimitStopModeX"
		Me.CmbModHardwareLimitStopModeX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbModHardwareLimitStopModeX.Size = New System.Drawing.Size(115, 21)
		Me.CmbModHardwareLimitStopModeX.TabIndex = 14
		'
		'CmbModHardwareLimitStopModeY
		'
		Me.CmbModHardwareLimitStopModeY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbModHardwareLimitStopModeY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbModHardwareLimitStopModeY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbModHardwareLimitStopModeY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbModHardwareLimitStopModeY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbModHardwareLimitStopModeY.Location = New System.Drawing.Point(314, 124)
		Me.CmbModHardwareLimitStopModeY.Name = "CmbModHardwareLimitStopModeY"
		Me.CmbModHardwareLimitStopModeY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbModHardwareLimitStopModeY.Size = New System.Drawing.Size(115, 21)
		Me.CmbModHardwareLimitStopModeY.TabIndex = 15
		'
		'CmbModHardwareLimitActiveLevelX
		'
		Me.CmbModHardwareLimitActiveLevelX.BackColor = System.Drawing.SystemColors.Window
		Me.CmbModHardwareLimitActiveLevelX.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbModHardwareLimitActiveLevelX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbModHardwareLimitActiveLevelX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbModHardwareLimitActiveLevelX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbModHardwareLimitActiveLevelX.Location = New System.Drawing.Point(197, 146)
		Me.CmbModHardwareLimitActiveLevelX.Name = "CmbModHardwareLimitActiveLevelX"
		Me.CmbModHardwareLimitActiveLevelX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbModHardwareLimitActiveLevelX.Size = New System.Drawing.Size(115, 21)
		Me.CmbModHardwareLimitActiveLevelX.TabIndex = 16
		'
		'CmbModHardwareLimitActiveLevelY
		'
		Me.CmbModHardwareLimitActiveLevelY.BackColor = System.Drawing.SystemColors.Window
		Me.CmbModHardwareLimitActiveLevelY.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbModHardwareLimitActiveLevelY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbModHardwareLimitActiveLevelY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbModHardwareLimitActiveLevelY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbModHardwareLimitActiveLevelY.Location = New System.Drawing.Point(314, 146)
		Me.CmbModHardwareLimitActiveLevelY.Name = "CmbModHardwareLimitActiveLevelY"
		Me.CmbModHardwareLimitActiveLevelY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Call InitializeComponentPart2()
		Call InitializeComponentPart3()
		Call InitializeComponentPart4()
		Call InitializeComponentPart5()
		Call InitializeComponentPart6()
		Call InitializeComponentPart7()

	End Sub
#End Region 
End Class
