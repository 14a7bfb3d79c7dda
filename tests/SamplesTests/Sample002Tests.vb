Imports MD5230D_VB_NET_Sample_A
Imports Xunit

Public Class Sample002Tests

    <Fact>
    Public Sub MainWindowOpensFromItsStart()
        Using app As New AppHarness(GetType(MD5230D_AP_Sample_main))
            ' Cast to the form's own type so its controls are read as fields, not looked up by
            ' name.
            Dim form = DirectCast(app.MainForm, MD5230D_AP_Sample_main)
            Assert.Equal("MD5230D VB.NET Sample A", app.Ui(Function() form.Text))
            ' No controller answers here, so both position labels stay empty.
            Assert.Equal("", app.Ui(Function() form.Lab_RLP_PositionX.Text))
            Assert.Equal("", app.Ui(Function() form.Lab_RLP_PositionY.Text))
            ' Both position boxes start enabled, with no write pending to disable them.
            Assert.True(app.Ui(Function() form.Txt_SLP_PositionX.Enabled AndAlso form.Txt_SLP_PositionY.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingEndsTheProgramWithoutController()
        Using app As New AppHarness(GetType(MD5230D_AP_Sample_main))
            Dim form = DirectCast(app.MainForm, MD5230D_AP_Sample_main)
            ' Ends returns whether the program shuts down after the close, with no simulated
            ' controller running.
            Assert.True(app.Ends(Sub() form.Close()))
        End Using
    End Sub
End Class
