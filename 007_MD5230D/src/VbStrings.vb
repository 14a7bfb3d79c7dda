' Static Left, Mid and Right helpers in VB style built on String.Substring, returning the whole
' string when the requested length exceeds it.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Public Class VbStrings
    ' The code in this file illustrates how to tunnel VB function names

    Public Shared Function Left(ByVal Target As String, ByVal Length As Integer) As String
        If Length > Target.Length Then
            Return Target
        End If
        Return Target.Substring(0, Length)
    End Function

    Public Shared Function Mid(ByVal Target As String, ByVal Start As Integer) As String
        If Start > Target.Length Then
            Return String.Empty
        End If
        ' Start is 1-based, hence the minus one.
        Return Target.Substring(Start - 1)
    End Function

    Public Shared Function Mid(ByVal Target As String, ByVal Start As Integer, ByVal Length As Integer) As String
        If Start > Target.Length Then
            Return String.Empty
        End If

        ' A span running past the end is clipped: Mid("abcdef", 5, 4) gives 8 > 6, so it returns
        ' "ef".
        If Start + Length - 1 > Target.Length Then
            Return Target.Substring(Start - 1)
        End If

        Return Target.Substring(Start - 1, Length)

    End Function

    Public Shared Function Right(ByVal Target As String, ByVal Length As Integer) As String
        If Length > Target.Length Then
            Return Target
        End If

        ' Right("abc", 2) takes Substring(1), giving "bc".
        Return Target.Substring(Target.Length - Length)
    End Function

End Class
