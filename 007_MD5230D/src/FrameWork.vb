' Holds four Boolean switches in one module-wide FREETYPE value, FT, shared across FrameWork.
Imports System.Data.SqlClient

Partial Module FrameWork

#Region "デバッグメッセージ"
	Structure FREETYPE
		Dim MY_COMPUTER_ENABLE As Boolean
		Dim DB_CONNECT As Boolean
		Dim FROMSTART As Boolean
		Dim GD_VALUES As Boolean
	End Structure

	Public FT As FREETYPE
#End Region

End Module
