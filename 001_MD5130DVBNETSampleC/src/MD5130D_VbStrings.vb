' Provides VB-style Left, Mid and Right with a 1-based Mid start. A length that runs past the end
' is cut back instead of throwing, but a null Target, a Start below 1 or a negative Length still
' throws from Substring.
Imports System

Public Class MD5130D_VbStrings

  Public Shared Function Left(ByVal Target As String, ByVal Length As Integer) As String
    If (Length <= Target.Length) Then
      Return Target.Substring(0, Length)
    Else
      Return Target
    End If
  End Function

  Public Shared Function Mid(ByVal Target As String, ByVal Start As Integer) As String
    If (Start <= Target.Length) Then
      Return Target.Substring(Start - 1)
    Else
      Return String.Empty
    End If
  End Function

  ''' <summary>
  ''' Mid("ABCDE", 2, 10) runs past the end and returns "BCDE".
  ''' </summary>
  Public Shared Function Mid(ByVal Target As String, ByVal Start As Integer, ByVal Length As Integer) As String
    If (Start <= Target.Length) Then
      If (Start + Length - 1 <= Target.Length) Then
        Return Target.Substring(Start - 1, Length)
      Else
        Return Target.Substring(Start - 1)
      End If
    Else
      Return String.Empty
    End If
  End Function

  ''' <summary>
  ''' Right("ABC", 5) returns "ABC" unchanged.
  ''' </summary>
  Public Shared Function Right(ByVal Target As String, ByVal Length As Integer) As String
    If (Length <= Target.Length) Then
      Return Target.Substring(Target.Length - Length)
    Else
      Return Target
    End If
  End Function
End Class
