Imports MD5130D_VB_NET_Sample_C
Imports Xunit

<Collection("Programs")>
Public Class Sample001Tests

    <Fact>
    Public Sub MainWindowOpensFromItsStart()
        Using app As New AppHarness(GetType(MD5130D_AP_Sample_main))
            Dim form = DirectCast(app.MainForm, MD5130D_AP_Sample_main)
            Assert.Equal("", app.Ui(Function() form.Lab_RLP_Screen_No1.Text))
            app.Ui(Sub() form.SampleA_TsmiVersion.PerformClick())
            Assert.True(AppHarness.WaitFor(Function() Application.OpenForms.OfType(Of MD5130D_Version_Information)().Any(Function(f) f.Visible)))
        End Using
    End Sub
End Class
