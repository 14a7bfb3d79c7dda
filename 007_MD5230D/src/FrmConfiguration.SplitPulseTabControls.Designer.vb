Partial Class FrmConfiguration
#Region "Windows フォーム デザイナーで必要です。"
	Inherits System.Windows.Forms.Form
	Public WithEvents LabelStep2Direction As System.Windows.Forms.Label
	Public WithEvents LabelStep3Enable As System.Windows.Forms.Label
	Public WithEvents LabelStep3Direction As System.Windows.Forms.Label
	Public WithEvents Label1Step4Enable As System.Windows.Forms.Label
	Public WithEvents LabelPositionClear As System.Windows.Forms.Label
	Public WithEvents CmbHomSenserSignalX As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomSenserSignalY As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomHomeSignalLevelX As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomHomeSignalLevelY As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomZSignalLevelX As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomZSignalLevelY As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomStep1EnableX As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomStep1EnableY As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomStep1DirectionX As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomStep1DirectionY As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomStep2EnableX As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomStep2EnableY As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomStep2DirectionX As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomStep2DirectionY As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomStep3EnableX As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomStep3EnableY As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomStep3DirectionX As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomStep3DirectionY As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomStep4EnableX As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomStep4EnableY As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomPositionClearX As System.Windows.Forms.ComboBox
	Public WithEvents CmbHomPositionClearY As System.Windows.Forms.ComboBox
	Public WithEvents _SSTabConfig_TabPage4 As System.Windows.Forms.TabPage
	Public WithEvents LabelOptSplitPulse1PulseWidth As System.Windows.Forms.Label
	Public WithEvents LabelOptSplitPulse1SplitLength As System.Windows.Forms.Label
	Public WithEvents LabelOptSplitPulse1Dummy As System.Windows.Forms.Label
	Public WithEvents LabelOptSplitPulseX As System.Windows.Forms.Label
	Public WithEvents LabelOptSplitPulseY As System.Windows.Forms.Label
	Public WithEvents LabelOptSplitPulse1PulseCount As System.Windows.Forms.Label
	Public WithEvents LabelOptSplitPulse2Dummy As System.Windows.Forms.Label
	Public WithEvents LabelOptSplitPulse2SplitLength As System.Windows.Forms.Label
	Public WithEvents LabelOptSplitPulse2PulseWidth As System.Windows.Forms.Label
	Public WithEvents LabelOptSplitPulse2PulseCount As System.Windows.Forms.Label
	Public WithEvents LabelOptSplitPulse3Dummy As System.Windows.Forms.Label
	Public WithEvents LabelOptSplitPulse3SplitLength As System.Windows.Forms.Label
	Public WithEvents LabelOptSplitPulse3PulseWidth As System.Windows.Forms.Label
	Public WithEvents LabelOptSplitPulse3PulseCount As System.Windows.Forms.Label
	Public WithEvents LabelOptSplitPulse4Dummy As System.Windows.Forms.Label
	Public WithEvents LabelOptSplitPulse4SplitLength As System.Windows.Forms.Label
	Public WithEvents LabelOptSplitPulse4PulseWidth As System.Windows.Forms.Label
	Public WithEvents LabelOptSplitPulse4PulseCount As System.Windows.Forms.Label
    Public WithEvents TxtSpd1SplitLengthX As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd1SplitLengthY As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd1PulseWidthX As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd1PulseWidthY As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd1PulseCountX As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd1PulseCountY As System.Windows.Forms.TextBox
#End Region
End Class
