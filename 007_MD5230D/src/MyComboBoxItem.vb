' Holds an identifier and up to three text values as one read-only entry for a list or combo box;
' values are set only in the constructor, and ToString supplies Value1 as the displayed text.
Option Strict On

Public Class MyComboBoxItem
    Private _Id As String = ""
    Private _Value1 As String = ""
    Private _Value2 As String = ""
    Private _Value3 As String = ""

    ''' <summary>
    ''' Value2 and Value3 default to empty strings when omitted.
    ''' </summary>
    Public Sub New(Id As String, Value1 As String, Optional Value2 As String = "", Optional Value3 As String = "")
        _Id = Id
        _Value1 = Value1
        _Value2 = Value2
        _Value3 = Value3
    End Sub

    Public ReadOnly Property Id As String
        Get
            Return _Id
        End Get
    End Property
    Public ReadOnly Property Value1 As String
        Get
            Return _Value1
        End Get
    End Property
    Public ReadOnly Property Value2 As String
        Get
            Return _Value2
        End Get
    End Property
    Public ReadOnly Property Value3 As String
        Get
            Return _Value3
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return _Value1
    End Function
End Class
