Partial Class FrmConfiguration
    Inherits System.Windows.Forms.Form

End Class
