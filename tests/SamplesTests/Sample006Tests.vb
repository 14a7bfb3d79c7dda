Imports MD5130D_AP_Sample_A
Imports Xunit

Public Class Sample006Tests
    Inherits SampleWindowTests

    Public Sub New()
        ' 006's title lacks "VB.NET", while its controls carry the same Screen_No1 names as 001
        ' and 005.
        MyBase.New(GetType(MD5130D_AP_Sample_main), "MD5130D Sample A", MD5130D_AP_Sample_main.ComName, "Txt_ABS_Screen_No1", "Lab_UnitStatus_Screen_No1", "Lab_RLP_Screen_No1")
    End Sub

    <Fact>
    Public Sub SpeedBoxTakesNoFocusWithoutController()
        CheckSpeedBoxTakesNoFocus("Txt_RSD_Screen_No1")
    End Sub
End Class
