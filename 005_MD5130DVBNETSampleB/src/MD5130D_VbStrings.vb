' String helpers that take 1-based positions, like the classic VB functions, and clip the result
' instead of throwing when a length runs past the end of the string.
Option Explicit On

Public Class MD5130D_VbStrings
    Public Shared Function Left(ByVal Target As String, ByVal Length As Integer) As String
        ' For example, Left("ABCDE", 9) returns "ABCDE".
        If (Length <= Target.Length) Then
            Return Target.Substring(0, Length)
        Else
            Return Target
        End If
    End Function

    Public Shared Function Mid(ByVal Target As String, ByVal Start As Integer) As String
        If (Start <= Target.Length) Then
            ' Start is 1-based, so Mid("ABCDE", 2) returns "BCDE", while a Start of 6 returns an
            ' empty string.
            Return Target.Substring(Start - 1)
        Else
            Return String.Empty
        End If
    End Function

    Public Shared Function Mid(ByVal Target As String, ByVal Start As Integer, ByVal Length As Integer) As String
        If (Start <= Target.Length) Then
            ' Mid("ABCDE", 4, 5) would run past the end, so it returns "DE".
            If (Start + Length - 1) <= Target.Length Then
                Return Target.Substring(Start - 1, Length)
            Else
                Return Target.Substring(Start - 1)
            End If
        Else
            Return String.Empty
        End If
    End Function

    Public Shared Function Right(ByVal Target As String, ByVal Length As Integer) As String
        ' Right("ABCDE", 2) takes the substring from index 3 and returns "DE".
        If Length <= Target.Length Then
            Return Target.Substring(Target.Length - Length)
        Else
            Return Target
        End If
    End Function
End Class
