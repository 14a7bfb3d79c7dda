' Loads the Y configuration section from text lines by finding the [ConfigurationY] header, then
' passing each comma-split line after it to AnalizeOpenConfigurationDataY until [ProgramY] or the
' end of the data.
Imports MD5230D.Form_Program_Setting

Partial Public Class FrmProgram
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Aux Y設定(Y1)をロードする
    ''' </summary>
    ''' <param name="Data">ラインデータ</param>
    ''' <remarks></remarks>
    Private Sub StrageOpenConfigurationDataY(ByVal Data As String())
        Try
            Dim LineStringTemp As String() ''一時スプリットデータ
            Dim LineIndex As Integer ''一時スプリットデータ用インデックス

            ''コンフィグレーションデータの検索
            LineIndex = 0
            LineStringTemp = Data(LineIndex).Split(",")
            ' A header on the first line starts parsing at index 1; otherwise the loop leaves
            ' LineIndex just past the header.
            If LineStringTemp(0) = "[ConfigurationY]" Then
                LineIndex += 1
            Else
                Do
                    LineStringTemp = Data(LineIndex).Split(",")
                    LineIndex += 1
                    ' Running out of lines ends the method without analyzing anything.
                    If LineIndex >= Data.Length Then Exit Sub
                Loop While LineStringTemp(0) <> "[ConfigurationY]"
            End If
            For LineIndexBase As Integer = LineIndex To Data.Length - 1
                LineStringTemp = Data(LineIndexBase).Split(",")
                ' [ProgramY] ends this section, so it and later lines are not analyzed.
                If LineStringTemp(0) = "[ProgramY]" Then
                    Exit For
                End If
                AnalizeOpenConfigurationDataY(LineStringTemp)
            Next


        Catch ex As Exception
            Console.WriteLine(ex.Message & " " & Me.GetType().Name & "::" & _
                   System.Reflection.MethodBase.GetCurrentMethod().Name)
            ' After the console log, the exception is rethrown for the caller.
            Throw
        End Try
    End Sub


End Class
