Imports MD5230D_VB_NET_Sample_B
Imports Xunit

Public Class Sample003Tests
    Inherits SampleWindowTests

    Public Sub New()
        ' The X axis's INC box, status label and position label are what the shared window tests
        ' drive.
        MyBase.New(GetType(MD5230D_AP_Sample_main), "MD5230D VB.NET Sample B", MD5230D_AP_Sample_main.ComName, "Txt_INC_X", "Lab_UnitStatus_X", "Lab_RLP_X")
    End Sub
End Class
