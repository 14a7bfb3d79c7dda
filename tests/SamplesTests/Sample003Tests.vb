Imports MD5230D_VB_NET_Sample_B
Imports Xunit

<Collection("Programs")>
Public Class Sample003Tests

    <Fact>
    Public Sub MainWindowOpensFromItsStart()
        Using app As New AppHarness(GetType(MD5230D_AP_Sample_main))
            Dim form = DirectCast(app.MainForm, MD5230D_AP_Sample_main)
            Assert.Equal("MD5230D VB.NET Sample B", app.Ui(Function() form.Text))
            Assert.Equal("", app.Ui(Function() form.Lab_RLP_X.Text))
            app.Ui(Sub() form.SampleA_TsmiVersion.PerformClick())
            Dim version = AppHarness.WaitFor(Function() Application.OpenForms.OfType(Of MD5130D_Version_Information)().FirstOrDefault(Function(f) f.Visible))
            ' No controller answered, so the dialog names no unit.
            Assert.Equal("", app.Ui(Function() version.Screen_No1_Unit_Name.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ExitMenuEndsTheProgramWithoutController()
        Using app As New AppHarness(GetType(MD5230D_AP_Sample_main))
            Dim form = DirectCast(app.MainForm, MD5230D_AP_Sample_main)
            Assert.True(app.Ends(Sub() form.TS_MenuItem_File_Exit.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub MovePulsesAreRangeCheckedOnEnter()
        Using app As New AppHarness(GetType(MD5230D_AP_Sample_main))
            Dim form = DirectCast(app.MainForm, MD5230D_AP_Sample_main)
            Dim box = form.Txt_INC_X
            app.Ui(Sub() box.Focus())
            For Each refused In {"2147483647", ""}
                app.Ui(Sub() box.Text = refused)
                app.Ui(Sub() AppHarness.KeyDown(box, Keys.Enter))
                Assert.True(app.Ui(Function() box.Focused))
                Assert.Equal(refused, app.Ui(Function() box.Text))
            Next
            app.Ui(Sub() box.Text = "1234")
            app.Ui(Sub() AppHarness.KeyDown(box, Keys.Enter))
            Assert.True(app.Ui(Function() form.Lab_UnitStatus_X.Focused))
            Assert.Equal("1,234", app.Ui(Function() box.Text))
        End Using
    End Sub

    <Fact>
    Public Sub MovePulsePasteKeepsOnlyAnInteger()
        Using app As New AppHarness(GetType(MD5230D_AP_Sample_main))
            Dim form = DirectCast(app.MainForm, MD5230D_AP_Sample_main)
            Dim box = form.Txt_INC_X
            For Each pasted In {New String() {"-1 234", "-1234"}, New String() {"12.5", "0"}}
                app.Ui(Sub() Clipboard.SetText(pasted(0)))
                app.Ui(Sub() AppHarness.KeyDown(box, Keys.Control Or Keys.V))
                Assert.Equal(pasted(1), app.Ui(Function() box.Text))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub MovePulseRefusesLettersWhenTyped()
        Using app As New AppHarness(GetType(MD5230D_AP_Sample_main))
            Dim form = DirectCast(app.MainForm, MD5230D_AP_Sample_main)
            Dim box = form.Txt_INC_X
            Assert.True(app.Ui(Function() AppHarness.KeyPress(box, "a"c)))
            Assert.False(app.Ui(Function() AppHarness.KeyPress(box, "7"c)))
            Assert.False(app.Ui(Function() AppHarness.KeyPress(box, "-"c)))
        End Using
    End Sub
End Class
