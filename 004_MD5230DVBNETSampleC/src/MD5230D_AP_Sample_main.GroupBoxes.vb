' Declares two public group-box fields on the form; WithEvents lets Handles clauses bind their
' events.
Partial Public Class MD5230D_AP_Sample_main
    Inherits System.Windows.Forms.Form

    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox

End Class
