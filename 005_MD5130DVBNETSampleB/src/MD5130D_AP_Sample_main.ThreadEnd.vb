' Part of the sample's main form: a group box whose events can be handled, a shared short
' application name, and a Boolean ThreadEnd flag kept in a single backing field.
Option Strict Off
Option Explicit On

Partial Public Class MD5130D_AP_Sample_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses in this partial class attach to the group box's events.
    ''' </summary>
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox

    '--------------------------------------------------------------------------------
    '   ** アプリケーション名 **
    '
    '--------------------------------------------------------------------------------
    Public Shared gApplicationNameShort As String = "MD5130D AP Sample C"

    '[プロパティ]スレッド終了
    '   ThreadEnd 要求  ... ThradEnd= TRUE
    '   ThreadEnd  応答  ... ThradEnd = FALSE
    Public Property ThreadEnd() As Boolean
        Get
            Return _ThreadEnd
        End Get
        Set(ByVal value As Boolean)
            _ThreadEnd = value
        End Set
    End Property

End Class
