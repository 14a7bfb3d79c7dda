Imports MD5130D_VB_NET_Sample_B
Imports Xunit

''' <summary>
''' Sample 005 runs the shared one-axis device tests with the "Programs" collection the other
''' program tests use.
''' </summary>
<Collection("Programs")>
Public Class Device005Tests
    Inherits OneAxisDeviceTests

    Public Sub New()
        ' Both free texts are "Motor Free": ticking and resetting the box leave 005's caption
        ' unchanged.
        MyBase.New(GetType(MD5130D_AP_Sample_main), "01:MD5130D (COM5)", "Motor Free", "Motor Free")
    End Sub
End Class
