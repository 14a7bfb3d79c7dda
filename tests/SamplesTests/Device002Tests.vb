Imports MD5230D_VB_NET_Sample_A
Imports Xunit

<Collection("Programs")>
Public Class Device002Tests

    ''' <summary>Start opens the port; SLP writes both logical positions (boxes shown grouped, enabled again on the
    ''' replies), RLP reads them back into the labels; closing ends the program.</summary>
    <Fact>
    Public Sub WritesAndReadsTheLogicalPositions()
        Using sim As New SimulatedController(MD5230D_AP_Sample_main.ComName, 2), app As New AppHarness(GetType(MD5230D_AP_Sample_main))
            AppHarness.WaitFor(Function() app.Ui(Function() Ctl(app.MainForm, "Btn_Wrt_SLP").CanSelect)) ' PerformClick needs the shown window
            Type(app, "Txt_SLP_PositionX", "1200")
            Type(app, "Txt_SLP_PositionY", "-300")
            Click(app, "Btn_Wrt_SLP")
            Assert.True(AppHarness.WaitFor(Function() app.Ui(Function() Ctl(app.MainForm, "Txt_SLP_PositionX").Enabled AndAlso Ctl(app.MainForm, "Txt_SLP_PositionY").Enabled)))
            Assert.Equal("1,200", app.Ui(Function() Ctl(app.MainForm, "Txt_SLP_PositionX").Text))
            Click(app, "Btn_Read_RLP")
            Assert.True(Shows(app, "Lab_RLP_PositionX", "1,200"))
            Assert.True(Shows(app, "Lab_RLP_PositionY", "-300"))
            Assert.True(app.Ends(Sub() app.MainForm.Close()))
        End Using
    End Sub
End Class
