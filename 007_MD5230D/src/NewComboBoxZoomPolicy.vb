' Overrides the multi-touch combo box font zoom: controls without a window handle get a directly
' built font, others use the base behaviour.
Option Strict On
Imports GrapeCity.Win.MultiTouch
Public Class NewComboBoxZoomPolicy
    Inherits GrapeCity.Win.MultiTouch.ComboBoxZoomPolicy
    Public Overrides Sub ZoomFont(ByVal control As System.Windows.Forms.Control, ByVal infos As GrapeCity.Win.MultiTouch.ZoomFontInfo)
        If (control.IsHandleCreated = False) Then
            ' Keeps every font attribute except size, taken from infos.CurrentFontSize, before
            ' infos.Zoom applies.
            Dim ft = New Font(control.Font.FontFamily(), infos.CurrentFontSize, control.Font.Style, control.Font.Unit(), control.Font.GdiCharSet(), control.Font.GdiVerticalFont())
            control.Font = infos.Zoom(ft)
        Else
            MyBase.ZoomFont(control, infos)
        End If
    End Sub
End Class
