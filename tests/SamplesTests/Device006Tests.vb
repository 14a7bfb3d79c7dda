Imports MD5130D_AP_Sample_A
Imports Xunit

''' <summary>006 titles the unit without its port and shows the result codes from its Japanese table, which has no
''' closing "。" (MD5130D_AP_Sample_main.FormEvents.vb, chosen in MD5130D_main.vb Command_Response_ErrorMessageTable_Creation).</summary>
<Collection("Programs")>
Public Class Device006Tests
    Inherits OneAxisDeviceTests

    Public Sub New()
        MyBase.New(GetType(MD5130D_AP_Sample_main), "01:MD5130D", "ON/OFF", "ON/OFF", "モータ回転中です", "モータ励磁オフです")
    End Sub
End Class
