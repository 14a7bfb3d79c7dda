Partial Class FrmConfiguration
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで必要です。"
    Public WithEvents TxtPrmSoftwareLimitPlusY As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmSoftwareLimitMinusX As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmSoftwareLimitMinusY As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmEndPulseWidthX As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmEndPulseWidthY As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmPulseScaleNumerationX As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmPulseScaleNumerationY As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmPulseScaleDenominationX As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmPulseScaleDenominationY As System.Windows.Forms.TextBox
    Public WithEvents GbxPrmGuide As System.Windows.Forms.GroupBox
    Public WithEvents TxtPrmEncoderScaleNumerationY As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmEncoderScaleNumerationX As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmEncoderScaleDenominationY As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmEncoderScaleDenominationX As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmStepOutDifferentialY As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmStepOutDifferentialX As System.Windows.Forms.TextBox
    Public WithEvents _SSTabConfig_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents LabelSenserSignal As System.Windows.Forms.Label
    Public WithEvents LabelHomeSearchModeX As System.Windows.Forms.Label
    Public WithEvents LabelHomeSearchModeY As System.Windows.Forms.Label
    Public WithEvents LabelHomeSignalLevel As System.Windows.Forms.Label
    Public WithEvents LabelZSignalLevel As System.Windows.Forms.Label
    Public WithEvents LabelStep1Enable As System.Windows.Forms.Label
    Public WithEvents LabelStep1Direction As System.Windows.Forms.Label
    Public WithEvents LabelStep2Enable As System.Windows.Forms.Label
#End Region

End Class
