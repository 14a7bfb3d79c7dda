' Normalises numeric text into fixed-form strings. CheckHEX turns a decimal string into uppercase
' hex clamped to 255, CheckBin turns one into binary of at least eight digits, and Hexkirei
' left-pads text with zeros to four characters; none share state.
Imports System.Data.SqlClient

Partial Public Module FrameWork

#Region "Common"


#Region "Hex Bin Check"
	''' <summary>
	''' HEX CHECK
	''' </summary>
	''' <param name="s">入力する文字</param>
	''' <returns>Hex文字列</returns>
	''' <remarks></remarks>
	Public Function CheckHEX(ByVal s As String) As String
		Dim nNum As Integer

		nNum = 0

		If s Is Nothing Then s = ""
		s = s.Trim

		If s = "" Then s = "0"

		If CInt(s).ToString = "0" Then
			s = "0"
		End If

		nNum = CInt(s)
		' Non-numeric text makes CInt throw; for example "300" is clamped to 255 and returns "FF",
		' while "10" returns "A".
		If nNum > 255 Then nNum = 255
		s = "&H" & Hex(nNum) & "&"


		If s.Length <> 4 Then
			For i As Integer = s.Length To 4
				s = "0" & s
			Next
		Else
			nNum = CInt("&H" & s.Replace("&H", "").Replace("&", ""))
			If nNum > 255 Then nNum = 255
		End If

		Return s.Replace("&H", "").Replace("&", "")

	End Function

	''' <summary>
	''' BIN CHECK
	''' </summary>
	''' <param name="S">入力する文字列</param>
	''' <returns>8ビットのバイナリ文字列</returns>
	''' <remarks></remarks>
	Public Function CheckBin(ByVal S As String) As String

		Dim i As Integer
		If S Is Nothing Then S = ""

		Try
			' Val reads only the leading number, so "abc" gives 0; a value too large for Integer
			' throws and is caught as 0.
			i = Val(S)
		Catch ex As Exception
			i = 0
		End Try

		S = Convert.ToString(i, 2)

		' "5" becomes "101" and is padded to "00000101"; results longer than eight digits are
		' returned whole.
		If S.Length < 8 Then
			For num As Integer = S.Length To 7
				S = "0" & S
			Next
		End If
		Return S

	End Function

	''' <summary>
	''' Hexをキレイにする
	''' </summary>
	''' <param name="s">入力するHex文字列</param>
	''' <returns>格好いいHexに入れ替えて返す</returns>
	''' <remarks></remarks>
	Public Function Hexkirei(ByVal s As String) As String
		' For example "A" becomes "000A".
		If s.Length < 4 Then
			For i As Integer = s.Length To 3
				s = "0" & s
			Next
		End If
		Return s
	End Function

#End Region

#End Region

End Module
