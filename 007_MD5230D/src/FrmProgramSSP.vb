' Implements a dialog for choosing one of four split-pulse settings on an axis, shown as four
' radio buttons beside each setting's split length, pulse width and pulse count. Axis and
' SSP_Value must be set before Load runs, because Load reads them to pick the X or Y values from
' Globals and to check the matching button. OK writes the chosen number ("1" to "4") back into
' SSP_Value. Cancel copies OldSSP_Command and OldSSP_Value back into SSP_Command and SSP_Value.
' The caption is then built in the Shown handler, after Load.
Option Explicit On

Public Class FrmProgramSSP
    Dim mFrmProgram As FrmProgram


    ''' <summary>
    ''' Holds the current choice as a string from "1" to "4". Load seeds it from SSP_Value, mouse
    ''' clicks overwrite it, and OK recomputes it from the checked button.
    ''' </summary>
    Private ssp_select As String


    Public Property SSP_Command As String
    ''' <summary>
    ''' OldSSP_Command and OldSSP_Value are the restore values that Cancel copies back. OK leaves
    ''' SSP_Command untouched.
    ''' </summary>
    Public Property OldSSP_Command As String
    Public Property Axis As String
    Public Property SSP_Value As String
    Public Property OldSSP_Value As String

    Public Sub New(ByVal frm As FrmProgram)
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        mFrmProgram = frm
    End Sub

    Private Sub FrmProgramSSP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try


            ' Clearing all four buttons first means that if SSP_Value is not "1" to "4", no button
            ' is checked.
            SSP_RadioButton1.Checked = False
            SSP_RadioButton2.Checked = False
            SSP_RadioButton3.Checked = False
            SSP_RadioButton4.Checked = False

            ' The comparison is case-sensitive, so any Axis other than exactly "X" (for example
            ' "x" or Nothing) shows the Y values.
            If Axis = "X" Then

                Label_ssp1_Length.Text = Globals.Spd1SplitLengthX.ToString
                Label_ssp1_Width.Text = Globals.Spd1PulseWidthX.ToString
                Label_ssp1_Count.Text = Globals.Spd1PulseCountX.ToString


                Label_ssp2_Length.Text = Globals.Spd2SplitLengthX.ToString
                Label_ssp2_Width.Text = Globals.Spd2PulseWidthX.ToString
                Label_ssp2_Count.Text = Globals.Spd2PulseCountX.ToString


                Label_ssp3_Length.Text = Globals.Spd3SplitLengthX.ToString
                Label_ssp3_Width.Text = Globals.Spd3PulseWidthX.ToString
                Label_ssp3_Count.Text = Globals.Spd3PulseCountX.ToString


                Label_ssp4_Length.Text = Globals.Spd4SplitLengthX.ToString
                Label_ssp4_Width.Text = Globals.Spd4PulseWidthX.ToString
                Label_ssp4_Count.Text = Globals.Spd4PulseCountX.ToString



            Else
                Label_ssp1_Length.Text = Globals.Spd1SplitLengthY.ToString
                Label_ssp1_Width.Text = Globals.Spd1PulseWidthY.ToString
                Label_ssp1_Count.Text = Globals.Spd1PulseCountY.ToString


                Label_ssp2_Length.Text = Globals.Spd2SplitLengthY.ToString
                Label_ssp2_Width.Text = Globals.Spd2PulseWidthY.ToString
                Label_ssp2_Count.Text = Globals.Spd2PulseCountY.ToString


                Label_ssp3_Length.Text = Globals.Spd3SplitLengthY.ToString
                Label_ssp3_Width.Text = Globals.Spd3PulseWidthY.ToString
                Label_ssp3_Count.Text = Globals.Spd3PulseCountY.ToString


                Label_ssp4_Length.Text = Globals.Spd4SplitLengthY.ToString
                Label_ssp4_Width.Text = Globals.Spd4PulseWidthY.ToString
                Label_ssp4_Count.Text = Globals.Spd4PulseCountY.ToString

            End If


            ' For example, an SSP_Value of "3" falls to the third Case and checks
            ' SSP_RadioButton3.
            ssp_select = SSP_Value

            Select Case ssp_select 'Check the radio button that matches the current value

                Case "1"

                    SSP_RadioButton1.Checked = True

                Case "2"
                    SSP_RadioButton2.Checked = True

                Case "3"
                    SSP_RadioButton3.Checked = True

                Case "4"
                    SSP_RadioButton4.Checked = True


            End Select

        Catch ex As Exception
            ' Exceptions are only written to the console, so the form still opens, showing
            ' whatever labels were filled before the failure.
            Console.WriteLine(ex.Message & " " & Me.GetType.Name _
                          & "::" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    Private Sub FrmProgramSSP_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown fires after Load, so Axis is already set when this builds the axis caption.
        FrmProgramSSP_Jpn_Language()
    End Sub

    Private Sub SSP_BtnOk_Click(sender As Object, e As EventArgs) Handles SSP_BtnOk.Click

        ' If no button is checked, ssp_select keeps its earlier value. For example, an SSP_Value
        ' of "0" with no click leaves SSP_Value as "0" after OK.
        If SSP_RadioButton1.Checked Then
            ssp_select = "1"
        ElseIf SSP_RadioButton2.Checked Then
            ssp_select = "2"
        ElseIf SSP_RadioButton3.Checked Then
            ssp_select = "3"
        ElseIf SSP_RadioButton4.Checked Then
            ssp_select = "4"
        End If
        SSP_Value = ssp_select

        Me.Close()


    End Sub

    Private Sub SSP_BtnCancel_Click(sender As Object, e As EventArgs) Handles SSP_BtnCancel.Click

        ' Both properties are restored from the Old values, so Cancel can also change SSP_Command
        ' or SSP_Value if the caller set the Old values differently.
        SSP_Command = OldSSP_Command
        SSP_Value = OldSSP_Value
        Me.Close()

    End Sub

    ''' <summary>
    ''' These mouse clicks set ssp_select. OK also reads it from whichever button is checked, so a
    ''' keyboard change of the check is picked up there.
    ''' </summary>
    Private Sub SSP_RadioButton1_MouseClick(sender As Object, e As MouseEventArgs) Handles SSP_RadioButton1.MouseClick

        ' All four buttons are set explicitly so that exactly one stays checked, whatever the
        ' container grouping of the buttons.
        SSP_RadioButton1.Checked = True
        SSP_RadioButton2.Checked = False
        SSP_RadioButton3.Checked = False
        SSP_RadioButton4.Checked = False
        ssp_select = "1"

    End Sub

    Private Sub SSP_RadioButton2_MouseClick(sender As Object, e As MouseEventArgs) Handles SSP_RadioButton2.MouseClick
        SSP_RadioButton1.Checked = False
        SSP_RadioButton2.Checked = True
        SSP_RadioButton3.Checked = False
        SSP_RadioButton4.Checked = False
        ssp_select = "2"
    End Sub

    Private Sub SSP_RadioButton3_MouseClick(sender As Object, e As MouseEventArgs) Handles SSP_RadioButton3.MouseClick
        SSP_RadioButton1.Checked = False
        SSP_RadioButton2.Checked = False
        SSP_RadioButton3.Checked = True
        SSP_RadioButton4.Checked = False
        ssp_select = "3"
    End Sub

    Private Sub SSP_RadioButton4_MouseClick(sender As Object, e As MouseEventArgs) Handles SSP_RadioButton4.MouseClick
        SSP_RadioButton1.Checked = False
        SSP_RadioButton2.Checked = False
        SSP_RadioButton3.Checked = False
        SSP_RadioButton4.Checked = True
        ssp_select = "4"
    End Sub

    ''' <summary>
    ''' This is public so it can be called again to rebuild the captions. It reads Axis at the time
    ''' of the call.
    ''' </summary>
    Public Sub FrmProgramSSP_Jpn_Language()

        If False Then
            Me.Text = "スプリットパルス選択"

            Axis_Label.Font = New System.Drawing.Font("Verdana", 9 * 1, FontStyle.Bold)
            Axis_Label.Text = Axis + " 軸"

            LblSSP_Length.Font = New System.Drawing.Font("Verdana", 9 * 1, FontStyle.Regular)
            LblSSP_Length.Text = "スプリット長"

            LblSSP_Width.Font = New System.Drawing.Font("Verdana", 9 * 1, FontStyle.Regular)
            LblSSP_Width.Text = "パルス幅"

            LblSSP_PulseCount.Font = New System.Drawing.Font("Verdana", 9 * 1, FontStyle.Regular)
            LblSSP_PulseCount.Text = "パルス数"

            SSP_RadioButton1.Font = New System.Drawing.Font("Verdana", 9 * 1, FontStyle.Regular)
            SSP_RadioButton1.Text = "スプリットパルス1"

            SSP_RadioButton2.Font = New System.Drawing.Font("Verdana", 9 * 1, FontStyle.Regular)
            SSP_RadioButton2.Text = "スプリットパルス2"


            SSP_RadioButton3.Font = New System.Drawing.Font("Verdana", 9 * 1, FontStyle.Regular)
            SSP_RadioButton3.Text = "スプリットパルス3"


            SSP_RadioButton4.Font = New System.Drawing.Font("Verdana", 9 * 1, FontStyle.Regular)
            SSP_RadioButton4.Text = "スプリットパルス4"


            SSP_BtnCancel.Font = New System.Drawing.Font("Verdana", 9 * 1, FontStyle.Regular)
            SSP_BtnCancel.Text = "キャンセル"

        Else

            ' The caption joins Axis with "-Axis", so an Axis of "Y" gives "Y-Axis" and an unset
            ' Axis gives "-Axis".
            Axis_Label.Font = New System.Drawing.Font("Verdana", 8.25 * 1, FontStyle.Bold)
            Axis_Label.Text = Axis + "-Axis"

        End If


    End Sub

End Class
