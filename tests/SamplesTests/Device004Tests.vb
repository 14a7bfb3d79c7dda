Imports System.Drawing
Imports System.Windows.Forms
Imports MD5230D_VB_NET_Sample_C
Imports Xunit

<Collection("Programs")>
Public Class Device004Tests
    Inherits TwoAxisDeviceTests

    Public Sub New()
        MyBase.New(GetType(MD5230D_AP_Sample_main), "Display_UnitName", "Btn_Stop_SST_X", "Btn_Stop_SST_Y")
    End Sub

    ''' <summary>Per axis: ABS moves to the position shown (an amount out of range is not sent), Home returns to 0; the set
    ''' speed is sent, CNT + drives at it (speed and CNT lamp shown) and the axis's Stop ends it.</summary>
    <Fact>
    Public Sub AbsHomeSpeedAndContinuousOnEachAxis()
        Using sim As New SimulatedController(MD5230D_AP_Sample_main.ComName, 2, "--speed 200000"), app As New AppHarness(Program)
            For Each axis In {"X", "Y"}
                MoveAmountRefused(app, "Txt_ABS_" & axis, "Btn_Start_ABS_" & axis)
                Type(app, "Txt_ABS_" & axis, "-1,200")
                Click(app, "Btn_Start_ABS_" & axis)
                Assert.True(Shows(app, "Lab_RRP_" & axis, "-1,200"))
                Assert.True(Lit(app, "Lbl_Drive" & axis & "Red", "Lbl_Drive" & axis & "Gray", False))
                Click(app, "Btn_Start_HOM_" & axis)
                Assert.True(Shows(app, "Lab_RLP_" & axis, "0"))
                Type(app, "Txt_SPD_" & axis, "20000")
                Click(app, "Btn_Set_SPD_" & axis, "Btn_Start_CNTp_" & axis)
                Assert.True(Lit(app, "Lbl_CNT_DriveRed" & axis, "Lbl_CNT_DriveGray" & axis, True))
                Assert.True(Shows(app, "Lab_SPG_" & axis, "20,000"))
                Click(app, "Btn_Stop_SST_" & axis)
                Assert.True(Lit(app, "Lbl_CNT_DriveRed" & axis, "Lbl_CNT_DriveGray" & axis, False))
            Next
            AppHarness.WaitFor(Function() sim.Received.Contains("ABS Y -1200"))
            Assert.Equal({"ABS X -1200", "ABS Y -1200"}, sim.Received.Where(Function(c) c.StartsWith("ABS")))
        End Using
    End Sub

    ''' <summary>Motor Free on X and Y: moves are refused (0F shown per axis); Reset clears both boxes and their colour, moves work again.
    ''' With the controller gone, ticking them keeps the program running.</summary>
    <Fact>
    Public Sub MotorFreeRefusesMovesUntilReset()
        WithProgramThenUnplugged(Program, 2, "--speed 200000", Sub(app)
                                                      Assert.True(Shows(app, Frame, Title))
                                                      Dim boxes = {"X", "Y"}.Select(Function(a) DirectCast(Ctl(app.MainForm, "Chk_MotorFree_" & a), CheckBox)).ToArray()
                                                      app.Ui(Sub() Array.ForEach(boxes, Sub(b) b.Checked = True))
                                                      For Each axis In {"X", "Y"}
                                                          Type(app, "Txt_INC_" & axis, "100")
                                                          Click(app, "Btn_Start_INC_" & axis)
                                                          Assert.True(Shows(app, "Lab_UnitStatus_" & axis, ExcitationOff))
                                                      Next
                                                      Click(app, "Btn_Start_RST")
                                                      Assert.All(boxes, Sub(b) Assert.False(app.Ui(Function() b.Checked OrElse b.BackColor <> SystemColors.Control)))
                                                      Click(app, "Btn_Start_INC_Y")
                                                      Assert.True(Shows(app, "Lab_RLP_Y", "100"))
                                                  End Sub, Sub(app) MotorFreeWithoutController(app, "Chk_MotorFree_X", "Chk_MotorFree_Y"))
    End Sub
End Class
