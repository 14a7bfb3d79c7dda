' Adds to the main sample form a group box, a shared short application name, and a ThreadEnd flag
' that reads and writes _ThreadEnd.
Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Shared and not read-only, so every instance sees one value that any code may reassign.
    ''' </summary>
    Public Shared gApplicationNameShort As String = "MD5130D AP Sample C"

    Public Property ThreadEnd() As Boolean
        Get
            Return _ThreadEnd
        End Get
        Set(ByVal value As Boolean)
            _ThreadEnd = value
        End Set
    End Property

End Class
