Imports MD5230D_VB_NET_Sample_C
Imports Xunit

Public Class Sample004Tests
    Inherits SampleWindowTests

    Public Sub New()
        ' The X axis's ABS box is the range-checked move box for the shared tests.
        MyBase.New(GetType(MD5230D_AP_Sample_main), "MD5230D VB.NET Sample C", MD5230D_AP_Sample_main.ComName, "Txt_ABS_X", "Lab_UnitStatus_X", "Lab_RLP_X")
    End Sub

    <Fact>
    Public Sub SpeedBoxTakesNoFocusWithoutController()
        ' Only axis X's speed box is checked for passing the focus on without a controller.
        CheckSpeedBoxTakesNoFocus("Txt_SPD_X")
    End Sub
End Class
