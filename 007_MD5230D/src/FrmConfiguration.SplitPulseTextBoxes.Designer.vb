Partial Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    Public WithEvents TxtSpd2SplitLengthX As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd2SplitLengthY As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd2PulseWidthX As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd2PulseWidthY As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd2PulseCountX As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd2PulseCountY As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd3SplitLengthX As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd3SplitLengthY As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd3PulseWidthX As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd3PulseWidthY As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd3PulseCountX As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd3PulseCountY As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd4SplitLengthX As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd4SplitLengthY As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd4PulseWidthX As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd4PulseWidthY As System.Windows.Forms.TextBox
    Public WithEvents TxtSpd4PulseCountX As System.Windows.Forms.TextBox
End Class
