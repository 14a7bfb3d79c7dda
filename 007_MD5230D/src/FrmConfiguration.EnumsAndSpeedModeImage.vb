' Shows the speed-profile picture that matches a selected speed mode, using Japanese images when
' the form's language is Japanese and the unsuffixed images otherwise. The enumerations give names
' to tab indexes, focus states and the zero-based speed modes used by the image lookup.
' ShowSpeedModeImage turns the one-based selection into an enumSpeedMode value, and hides the
' picture box for values outside the six modes.
Option Explicit On

Imports MD5230D.FrmMain
Partial Public Class FrmConfiguration
    Inherits System.Windows.Forms.Form

    Private Enum FrmConfigTab
        Mode = 0
        Speed
        Parameter
        HomeSearChMode
        SplitPulse
        UnitName
    End Enum
    Private Enum FocusMode
        Gotfocus = 1
        Lostfocus
    End Enum
    ''' <summary>
    ''' The speed setting modes counted from 0, one below the combo Id (SharedEnum.SpeedMode).
    ''' </summary>
    Private Enum enumSpeedMode
        e_ConstantSpeed = 0
        e_Trapezoid1
        e_Trapezoid2
        e_Trapezoid3
        e_Curve1
        e_Curve2
    End Enum
    Private Delegate Sub DelegateConfigProgramDisplay()
    Private Delegate Function DelegateStringSend(ByVal Port As SerialportEx, ByVal TxCommandData As String) As Boolean

    ''' <summary>
    ''' SelectSpeedMode is one-based: 1 becomes 0 and shows the constant-speed image, 6 becomes 5
    ''' and shows Curve2, and 0 or 7 fall through to Case Else.
    ''' </summary>
    Private Sub ShowSpeedModeImage(ByVal SelectSpeedMode As Short)
        Dim ArrImageNumber As Short '画像のインデックス

        Try
            'イメージを表示する
            PicSpeedMode.Visible = True
            ' Both branches use the same mode mapping and differ only in the _Jpn suffix of the
            ' resource images.
            If Language = Jpn_Language Then
                ArrImageNumber = SelectSpeedMode - 1
                Select Case ArrImageNumber
                    Case enumSpeedMode.e_ConstantSpeed
                        PicSpeedMode.Image = My.Resources.SpdConstant_Jpn
                    Case enumSpeedMode.e_Trapezoid1
                        PicSpeedMode.Image = My.Resources.SpdTrapezoid1_Jpn
                    Case enumSpeedMode.e_Trapezoid2
                        PicSpeedMode.Image = My.Resources.SpdTrapezoid2_Jpn
                    Case enumSpeedMode.e_Trapezoid3
                        PicSpeedMode.Image = My.Resources.SpdTrapezoid3_Jpn
                    Case enumSpeedMode.e_Curve1
                        PicSpeedMode.Image = My.Resources.SpdCurve1_Jpn
                    Case enumSpeedMode.e_Curve2
                        PicSpeedMode.Image = My.Resources.SpdCurve2_Jpn
                    ' The earlier Image is not cleared here, so it comes back if the box is made
                    ' visible again without a new image.
                    Case Else
                        PicSpeedMode.Visible = False
                End Select
            Else
                ArrImageNumber = SelectSpeedMode - 1
                Select Case ArrImageNumber
                    Case enumSpeedMode.e_ConstantSpeed
                        PicSpeedMode.Image = My.Resources.SpdConstant
                    Case enumSpeedMode.e_Trapezoid1
                        PicSpeedMode.Image = My.Resources.SpdTrapezoid1
                    Case enumSpeedMode.e_Trapezoid2
                        PicSpeedMode.Image = My.Resources.SpdTrapezoid2
                    Case enumSpeedMode.e_Trapezoid3
                        PicSpeedMode.Image = My.Resources.SpdTrapezoid3
                    Case enumSpeedMode.e_Curve1
                        PicSpeedMode.Image = My.Resources.SpdCurve1
                    Case enumSpeedMode.e_Curve2
                        PicSpeedMode.Image = My.Resources.SpdCurve2
                    Case Else
                        PicSpeedMode.Visible = False
                End Select
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub
End Class
