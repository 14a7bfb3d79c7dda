Imports MD5130D_VB_NET_Sample_B
Imports Xunit

<Collection("Programs")>
Public Class Sample005Tests

    <Fact>
    Public Sub MainWindowOpensFromItsStart()
        Using app As New AppHarness(GetType(MD5130D_AP_Sample_main))
            Dim form = DirectCast(app.MainForm, MD5130D_AP_Sample_main)
            Assert.Equal("", app.Ui(Function() form.Lab_RLP_Screen_No1.Text))
            app.Ui(Sub() form.SampleA_TsmiVersion.PerformClick())
            Dim version = AppHarness.WaitFor(Function() Application.OpenForms.OfType(Of MD5130D_Version_Information)().FirstOrDefault(Function(f) f.Visible))
            ' No controller answered, so the dialog names no unit.
            Assert.Equal("", app.Ui(Function() version.Screen_No1_Unit_Name.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ExitMenuEndsTheProgramWhenThePortDidNotOpen()
        ' The WMI stand-in lists a converter whose port is not there, so no reader ever starts.
        IO.File.WriteAllText("pnp-devices.txt", "NOVA electronics MD Series USB to RS232C Converter Virtual COM Port (COM99)")
        Try
            Using app As New AppHarness(GetType(MD5130D_AP_Sample_main))
                Dim form = DirectCast(app.MainForm, MD5130D_AP_Sample_main)
                Assert.True(app.Ends(Sub() form.TS_MenuItem_File_Exit.PerformClick()))
            End Using
        Finally
            IO.File.Delete("pnp-devices.txt")
        End Try
    End Sub

    <Fact>
    Public Sub MovePulsesAreRangeCheckedOnEnter()
        Using app As New AppHarness(GetType(MD5130D_AP_Sample_main))
            Dim form = DirectCast(app.MainForm, MD5130D_AP_Sample_main)
            Dim box = form.Txt_ABS_Screen_No1
            app.Ui(Sub() box.Focus())
            For Each refused In {"2147483647", ""}
                app.Ui(Sub() box.Text = refused)
                app.Ui(Sub() AppHarness.KeyDown(box, Keys.Enter))
                Assert.True(app.Ui(Function() box.Focused))
                Assert.Equal(refused, app.Ui(Function() box.Text))
            Next
            app.Ui(Sub() box.Text = "1234")
            app.Ui(Sub() AppHarness.KeyDown(box, Keys.Enter))
            Assert.True(app.Ui(Function() form.Lab_UnitStatus_Screen_No1.Focused))
            Assert.Equal("1,234", app.Ui(Function() box.Text))
        End Using
    End Sub

    <Fact>
    Public Sub MovePulsePasteKeepsOnlyAnInteger()
        Using app As New AppHarness(GetType(MD5130D_AP_Sample_main))
            Dim form = DirectCast(app.MainForm, MD5130D_AP_Sample_main)
            Dim box = form.Txt_ABS_Screen_No1
            For Each pasted In {New String() {"-1 234", "-1234"}, New String() {"12.5", "0"}}
                app.Ui(Sub() Clipboard.SetText(pasted(0)))
                app.Ui(Sub() AppHarness.KeyDown(box, Keys.Control Or Keys.V))
                Assert.Equal(pasted(1), app.Ui(Function() box.Text))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub MovePulseRefusesLettersWhenTyped()
        Using app As New AppHarness(GetType(MD5130D_AP_Sample_main))
            Dim form = DirectCast(app.MainForm, MD5130D_AP_Sample_main)
            Dim box = form.Txt_ABS_Screen_No1
            Assert.True(app.Ui(Function() AppHarness.KeyPress(box, "a"c)))
            Assert.False(app.Ui(Function() AppHarness.KeyPress(box, "7"c)))
            Assert.False(app.Ui(Function() AppHarness.KeyPress(box, "-"c)))
        End Using
    End Sub

    <Fact>
    Public Sub SpeedBoxTakesNoFocusWithoutController()
        Using app As New AppHarness(GetType(MD5130D_AP_Sample_main))
            Dim form = DirectCast(app.MainForm, MD5130D_AP_Sample_main)
            app.Ui(Sub() form.Txt_RSD_Screen_No1.Focus())
            Assert.False(app.Ui(Function() form.Txt_RSD_Screen_No1.Focused))
            Assert.True(app.Ui(Function() form.Lab_UnitStatus_Screen_No1.Focused))
        End Using
    End Sub
End Class
