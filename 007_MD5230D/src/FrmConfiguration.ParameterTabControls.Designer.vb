Partial Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    Public WithEvents TxtDsd4AccelerationTimeX As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd4AccelerationTimeY As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd4DecelerationTimeX As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd4DecelerationTimeY As System.Windows.Forms.TextBox
    Public WithEvents GbxDsdGuide As System.Windows.Forms.GroupBox
    Public WithEvents LblRangeSpeed As System.Windows.Forms.Label
    Public WithEvents _SSTabConfig_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents LabelParY As System.Windows.Forms.Label
    Public WithEvents LabelParX As System.Windows.Forms.Label
    Public WithEvents LabelParPostTimer1 As System.Windows.Forms.Label
    Public WithEvents LabelParPostTimer2 As System.Windows.Forms.Label
    Public WithEvents LabelParPostTimer3 As System.Windows.Forms.Label
    Public WithEvents LabelParHomeSearchOffset As System.Windows.Forms.Label
    Public WithEvents LabelParSoftwareLimitPlus As System.Windows.Forms.Label
    Public WithEvents LabelParSoftwareLimitMinus As System.Windows.Forms.Label
    Public WithEvents LabelParEndPulseWidth As System.Windows.Forms.Label
    Public WithEvents LabelParPulseScaleNumeration As System.Windows.Forms.Label
    Public WithEvents LabelParPulseScaleDenomition As System.Windows.Forms.Label
    Public WithEvents LabelEncoderScaleNumeration As System.Windows.Forms.Label
    Public WithEvents LabelEncoderScaleDenomination As System.Windows.Forms.Label
    Public WithEvents LabelStepOutDifferential As System.Windows.Forms.Label
    Public WithEvents TxtPrmPostTimer1X As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmPostTimer1Y As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmPostTimer2X As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmPostTimer2Y As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmPostTimer3X As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmPostTimer3Y As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmHomeSearchOffsetX As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmHomeSearchOffsetY As System.Windows.Forms.TextBox
    Public WithEvents TxtPrmSoftwareLimitPlusX As System.Windows.Forms.TextBox
End Class
