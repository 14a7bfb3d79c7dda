Imports System.Reflection
Imports Xunit

''' <summary>
''' The tests without a controller that every sample with a File and Help menu gets. Each part's class
''' names its main form and the controls these jobs use; the tests drive them by those names.
''' </summary>
Public MustInherit Class SampleWindowTests

    Private ReadOnly mainFormType As Type
    Private ReadOnly title, converterName, moveBox, statusLabel, positionLabel As String

    Protected Sub New(mainFormType As Type, title As String, converterName As String, moveBox As String, statusLabel As String, positionLabel As String)
        Me.mainFormType = mainFormType
        Me.title = title
        Me.converterName = converterName
        Me.moveBox = moveBox
        Me.statusLabel = statusLabel
        Me.positionLabel = positionLabel
    End Sub

    ''' <summary>A control or menu item of the form by its designer name.</summary>
    Protected Shared Function Item(Of T)(form As Form, name As String) As T
        Return DirectCast(form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(form), T)
    End Function

    Private Function Start() As AppHarness
        Return New AppHarness(mainFormType)
    End Function

    <Fact>
    Public Sub MainWindowOpensFromItsStart()
        Using app = Start()
            Dim form = app.MainForm
            ' 005's title names another sample; it is left as the part has it and not checked.
            If title IsNot Nothing Then Assert.Equal(title, app.Ui(Function() form.Text))
            Assert.Equal("", app.Ui(Function() Item(Of Label)(form, positionLabel).Text))
            app.Ui(Sub() Item(Of ToolStripMenuItem)(form, "SampleA_TsmiVersion").PerformClick())
            Dim version = AppHarness.WaitFor(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MD5130D_Version_Information" AndAlso f.Visible))
            ' No controller answered, so the dialog names no unit.
            Assert.Equal("", app.Ui(Function() Item(Of Label)(version, "Screen_No1_Unit_Name").Text))
        End Using
    End Sub

    <Fact>
    Public Sub ExitMenuEndsTheProgramWhenThePortDidNotOpen()
        ' The WMI stand-in lists a converter whose port is not there, so no reader ever starts.
        IO.File.WriteAllText("pnp-devices.txt", converterName & " (COM99)")
        Try
            Using app = Start()
                Assert.True(app.Ends(Sub() Item(Of ToolStripMenuItem)(app.MainForm, "TS_MenuItem_File_Exit").PerformClick()))
            End Using
        Finally
            IO.File.Delete("pnp-devices.txt")
        End Try
    End Sub

    <Fact>
    Public Sub MovePulsesAreRangeCheckedOnEnter()
        Using app = Start()
            Dim box = Item(Of TextBox)(app.MainForm, moveBox)
            app.Ui(Sub() box.Focus())
            For Each refused In {"2147483647", ""}
                app.Ui(Sub() box.Text = refused)
                app.Ui(Sub() AppHarness.KeyDown(box, Keys.Enter))
                Assert.True(AppHarness.WaitFor(Function() app.Ui(Function() box.Focused)))
                Assert.Equal(refused, app.Ui(Function() box.Text))
            Next
            app.Ui(Sub() box.Text = "1234")
            app.Ui(Sub() AppHarness.KeyDown(box, Keys.Enter))
            Assert.True(AppHarness.WaitFor(Function() app.Ui(Function() Item(Of Label)(app.MainForm, statusLabel).Focused)))
            Assert.Equal("1,234", app.Ui(Function() box.Text))
            ' Coming back, the digits are shown without commas and selected, so typing replaces them.
            app.Ui(Sub() box.Focus())
            AppHarness.WaitFor(Function() app.Ui(Function() box.Focused))
            Assert.Equal("1234", app.Ui(Function() box.SelectedText))
            ' A lone minus left in the box stays as typed when the focus moves on.
            app.Ui(Sub() box.Text = "-")
            app.Ui(Sub() Item(Of Label)(app.MainForm, statusLabel).Focus())
            AppHarness.WaitFor(Function() app.Ui(Function() Item(Of Label)(app.MainForm, statusLabel).Focused))
            Assert.Equal("-", app.Ui(Function() box.Text))
        End Using
    End Sub

    ''' <summary>Ctrl+V typed in the move box leaves only the filtered clipboard text (Mono's own paste is not added).</summary>
    <Fact>
    Public Sub MovePulsePasteKeepsOnlyAnInteger()
        Using app = Start()
            Dim box = Item(Of TextBox)(app.MainForm, moveBox)
            For Each pasted In {New String() {"-1 234", "-1234"}, New String() {"12.5", "0"}}
                app.Ui(Sub() Clipboard.SetText(pasted(0)))
                app.Type(box, "^v")
                Assert.Equal(pasted(1), app.Ui(Function() box.Text))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub MovePulseRefusesLettersWhenTyped()
        Using app = Start()
            Dim box = Item(Of TextBox)(app.MainForm, moveBox)
            Assert.True(app.Ui(Function() AppHarness.KeyPress(box, "a"c)))
            Assert.False(app.Ui(Function() AppHarness.KeyPress(box, "7"c)))
            Assert.False(app.Ui(Function() AppHarness.KeyPress(box, "-"c)))
        End Using
    End Sub

    ''' <summary>With no open port, focusing the speed box sends the focus on to the status label.</summary>
    Protected Sub CheckSpeedBoxTakesNoFocus(speedBox As String)
        Using app = Start()
            Dim box = Item(Of TextBox)(app.MainForm, speedBox)
            app.Ui(Sub() box.Focus())
            Assert.True(AppHarness.WaitFor(Function() app.Ui(Function() Item(Of Label)(app.MainForm, statusLabel).Focused)))
            Assert.False(app.Ui(Function() box.Focused))
        End Using
    End Sub
End Class
