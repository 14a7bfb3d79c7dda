Partial Public Class MD5230D_AP_Sample_main
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------
    ' Common Part
    '-------------------------------------------------------------------
#Region "Common Part"

    '  The application name
    Public Shared gApplicationNameShort As String = "MD5230D AP Sample C"

    '  Threading stop flag

    '  Threading stop flag
    Public Property ThreadEnd() As Boolean
        Get
            ' The getter only returns the stored value. Setting the flag stops nothing by itself;
            ' code running elsewhere has to read this property to notice the change.
            Return _ThreadEnd
        End Get
        Set(ByVal value As Boolean)
            ' Any value is stored as given, with no side effect. The flag can be set back to
            ' False, and writing the same value again changes nothing.
            _ThreadEnd = value
        End Set
    End Property

#End Region 'Common Part
End Class
