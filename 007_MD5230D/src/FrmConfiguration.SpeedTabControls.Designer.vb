Partial Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    Public WithEvents TxtDsd2DecelerationTimeX As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd2DecelerationTimeY As System.Windows.Forms.TextBox
    Public WithEvents CmbDsd3ModeX As System.Windows.Forms.ComboBox
    Public WithEvents CmbDsd3ModeY As System.Windows.Forms.ComboBox
    Public WithEvents TxtDsd3StartSpeedX As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd3StartSpeedY As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd3DriveSpeedX As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd3DriveSpeedY As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd3AccelerationTimeX As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd3AccelerationTimeY As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd3DecelerationTimeX As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd3DecelerationTimeY As System.Windows.Forms.TextBox
    Public WithEvents CmbDsd4ModeX As System.Windows.Forms.ComboBox
    Public WithEvents CmbDsd4ModeY As System.Windows.Forms.ComboBox
    Public WithEvents TxtDsd4StartSpeedX As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd4StartSpeedY As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd4DriveSpeedX As System.Windows.Forms.TextBox
    Public WithEvents TxtDsd4DriveSpeedY As System.Windows.Forms.TextBox
End Class
